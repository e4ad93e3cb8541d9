' Builds a Telerik report that lists critical figures for one study and company. Rows are grouped
' by the TipoDato field, and each row prints idCifra, descripcion and detalle. Text box
' expressions call this class's shared functions to get labels from the Idioma resources and to
' get the study and company names from a service. Callers set IdEmpresa, IdEstudio and
' IdTipoAuditoria, and each setter stores the number and copies it into the matching report
' parameter. The NeedDataSource handler then loads the rows using the stored IdEstudio and
' IdEmpresa. ExisteInfo runs the same query first, so a caller can check whether there is anything
' to print.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting.Processing


''' <summary>
''' Genera el reporte de Cifras Criticas.
''' </summary>
Public Class CifrasCriticas
    Inherits Telerik.Reporting.Report
    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Footer box whose expression adds the current PageNumber to the Pagina() label.
    ''' </summary>
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Groups detail rows by Fields.TipoDato. Its header shows the TipoDato label and value, and
    ''' its footer is hidden, so only the header separates groups.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CifrasCriticas))
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox17 = New Telerik.Reporting.TextBox()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox15 = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeaderSection1
        '
        Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(4.299999713897705R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox17, Me.TextBox16, Me.TextBox15, Me.TextBox13, Me.TextBox18})
        Me.PageHeaderSection1.Name = "PageHeaderSection1"
        Me.PageHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("PageHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.PageHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.NoRepeat
        Me.PageHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Double
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.500000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.399999618530273R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Style.Font.Bold = True
        Me.TextBox2.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.500000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.879898071289062R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox3.Value = "=obtenerNombreEmpresa(Cint(Parameters.IdEstudio))"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.7000000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.500000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.979899406433105R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Color = System.Drawing.Color.DarkCyan
        Me.TextBox4.Style.Font.Italic = True
        Me.TextBox4.Style.Font.Name = "Verdana"
        Me.TextBox4.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox4.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox4.Value = "=ReporteCifrasCriticas()"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.785714149475098R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0936506986618042R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.273445129394531R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Style.Font.Bold = False
        Me.TextBox17.StyleName = "PageInfo"
        Me.TextBox17.Value = "=obtenerNombreEstudio(Cint(Parameters.idEstudio))"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.499999761581421R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0936506986618042R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Style.Font.Bold = True
        Me.TextBox16.StyleName = "PageInfo"
        Me.TextBox16.Value = "=Auditoria() + "":"""
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.499999761581421R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.30000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.173145771026611R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Style.Font.Bold = True
        Me.TextBox15.StyleName = "PageInfo"
        Me.TextBox15.Value = "=Modulo() + "":"""
        '
        'TextBox13
        '
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.785714149475098R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.30000001192092896R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.273445129394531R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox13.Style.Font.Bold = False
        Me.TextBox13.StyleName = "PageInfo"
        Me.TextBox13.Value = "=ModuloDato()"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.700000047683716R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.StyleName = "PageInfo"
        Me.TextBox18.Value = "=FechaReporte() + "":"""
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(2.0R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox7, Me.TextBox8, Me.TextBox6, Me.TextBox9, Me.TextBox10, Me.TextBox11})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.000000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.8001999855041504R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.296295166015625R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Value = "=Fields.descripcion"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.500000238418579R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2000000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox8.Value = "=Fields.idCifra"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.6997997760772705R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.800000011920929R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox6.Value = "=Id()"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40330514311790466R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.8001999855041504R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.29649543762207R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Style.Font.Bold = True
        Me.TextBox9.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox9.Value = "=CifraCritica()"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4002000093460083R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(6.299799919128418R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Style.Font.Bold = True
        Me.TextBox10.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox10.Value = "=Detalle()"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.000000476837158R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.4002000093460083R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.296295166015625R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Value = "=Fields.detalle"
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Double
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(13.196298599243164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.1000003814697266R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3999998867511749R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.473542213439941R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.TipoDato")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.GroupFooterSection1.Style.Visible = False
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(1.0001999139785767R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5, Me.TextBox12})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29100528359413147R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.18518519401550293R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.096494674682617R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Style.Color = System.Drawing.Color.Red
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox5.Value = "=TipoDato()"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.6000001430511475R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.18518519401550293R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.796295166015625R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Value = "=Fields.TipoDato"
        '
        'CifrasCriticas
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEstudio"
        ReportParameter2.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter3.Name = "IdTipoAuditoria"
        ReportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.479999542236328R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

#Region "Propiedades y Atributos"
    ''' <summary>
    ''' Read by the NeedDataSource handler for the data query, while header expressions read the
    ''' IdEstudio report parameter, which the setter keeps at the same number.
    ''' </summary>
    Private _idEstudio As Integer
    ''' <summary>
    ''' Obtiene o establece el IdEstudio al que está relacionado el reporte.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' Keeps parameter and field in step. Header names come from the parameter and rows
            ' from the field, so updating only one would show one study's name over another
            ' study's rows.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializa el numero de IdEstudio.
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The string must name a parameter added in InitializeComponent.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Passed as the second argument of ConsultarCifrasCriticas in both the handler and ExisteInfo.
    ''' </summary>
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Obtiene o establece el IdEmpresa que vincula el reporte.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Copies the value into the IdEmpresa report parameter before storing it, the same way
            ' IdEstudio does.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializa el numero de IdEmpresa.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idTipoAuditoria As Integer
    ''' <summary>
    ''' Obtiene o establece el IdTipoAuditoria al que está vinculado el reporte.
    ''' </summary>
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' Writes the IdTipoAuditoria parameter. The row query takes only the study and the
            ' company.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property

    ''' <summary>
    ''' Inicializa el numero de IdTipoAuditoria.
    ''' </summary>
    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub
#End Region

#Region "Funciones Detalle"

    ''' <summary>
    ''' Función que obtiene el nombre del estudio para mostrarlo en el reporte.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        ' The service is resolved on every call, so each header box that uses this function loads
        ' the study again.
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = servicio.CargarEstudio(idEstudio)
        ' Takes the first TblEstudio row. If no row comes back for idEstudio, indexing row 0
        ' throws and the header expression fails.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Función que obtiene el nombre de la empresa para mostrarlo en el reporte.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = servicio.CargarEstudio(idEstudio)
        ' Reads nombreEmpresa from the study record, so the company shown comes from the study and
        ' not from the IdEmpresa parameter.
        Return dsEstudio.TblEstudio(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function Pagina() As String
        ' Concatenated directly with PageNumber, so any space between the label and the number
        ' must come from the resource text.
        Return My.Resources.Idioma.Pagina
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function CifraCritica() As String
        ' The resource key is CifrCritica, as it stands.
        Return My.Resources.Idioma.CifrCritica
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function NombreEmpresa() As String
        ' TextBox2 adds a colon after this label, and TextBox3 prints the study's company name
        ' beside it.
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function ReporteCifrasCriticas() As String
        Return My.Resources.Idioma.ReporteCifrasCriticas
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function Requerimiento() As String
        Return My.Resources.Idioma.ReqArchivoPermanente
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function Ponderacion() As String
        Return My.Resources.Idioma.Ponderacion
    End Function
    ''' <summary>
    ''' Obtiene el valor del texto que se incluye en el reporte.
    ''' </summary>
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Obtiene la fuente de datos necesaria para desplegar la información que hay en el reporte.
    ''' </summary>
    Protected Sub CifrasCriticas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' Telerik passes its processing instance as sender. The data is bound to that instance, so
        ' the report definition keeps DataSource as Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        'Se instancia la capa de datos para traer la información necesaria.
        Dim daoCifrasCriticas As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        'Se traen los datos necesario para desplegar el reporte.
        Dim ds As DataSet = daoCifrasCriticas.ConsultarCifrasCriticas(Me.IdEstudio, Me.IdEmpresa)
        ' Copies the first result table into a new table named Table; any other tables in the
        ' DataSet are not bound.
        Dim dt As New DataTable("Table")
        dt.Merge(ds.Tables(0))
        ' Must equal the table name given above, or no rows are found for the detail section.
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

    ''' <summary>
    ''' función que permite validar si existe o no información para desplegar el reporte
    ''' </summary>
    ''' <returns>Retorna un valor lógico que indica si hay o no informacion que desplegar.</returns>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer)
        ' This method takes the company first, but the DAO call takes the study first, matching
        ' the order used in the NeedDataSource handler.
        Dim Dao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        Dim ds As DataSet
        ds = Dao.ConsultarCifrasCriticas(IdEstudio, IdEmpresa)
        ' Checks only the first table, the same one the report binds to. For example, 0 rows gives
        ' False and 3 rows gives True.
        If ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Función que obtiene el nombre del módulo para mostrarlo en el reporte.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    ''' <summary>
    ''' Obtiene el nombre del módulo para mostrarlo en el reporte.
    ''' </summary>
    Public Shared Function ModuloDato() As String
        ' Fixed module name shown beside the Modulo() label in the page header.
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    ''' <summary>
    ''' Obtiene la leyenda usada para la fecha del plan para mostrarlo en el reporte.
    ''' </summary>
    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function
    ''' <summary>
    ''' Obtiene la leyenda usada para la fecha del reporte para mostrarlo en el reporte.
    ''' </summary>
    Public Shared Function FechaReporte() As String
        ' Label printed in TextBox18, next to TextBox1, which formats the render date as
        ' dd/MM/yyyy.
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Obtiene la leyenda con el nombre de la empresa licenciada para mostrarla en el reporte.
    ''' </summary>
    Public Shared Function Licencia() As String
        'Se instancia la capa de negocio para traer la informacion.
        Dim servicioPlantillas As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        'Se instancia la capa de datos para poder traer la informacion
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        ' se llama al método para traer la licencia adquirida
        Dim ds As DataSet = daoEmpresa.LicenciaAdquirida()
        'Se muestra el nombre de la empresa que esta licenciada para redistribuir el paquete, en el reporte.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
#End Region

    ''' <summary>
    ''' After the layout is built, DataSource is set to Nothing, so Telerik raises NeedDataSource
    ''' and the handler supplies the rows on each render.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Telerik Reporting Designer and is needed for the initialization of the report.
        InitializeComponent()

        'Add any constructor code after InitializeComponent call.
        Me.DataSource = Nothing

    End Sub
End Class
