Partial Class AvanceAuditoriaporEtapa
    ''' <summary>
    ''' Required method for telerik Reporting designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AvanceAuditoriaporEtapa))
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.AvancedeAuditoria1 = New Com.Alvozo.Reportes.AvancedeAuditoria()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.MotivosSobretiempoSeleccionados1 = New Com.Alvozo.Reportes.MotivosSobretiempoSeleccionados()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
        Me.TextBox19 = New Telerik.Reporting.TextBox()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        Me.txtTitulo = New Telerik.Reporting.TextBox()
        Me.TextBox18 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.TextBox15 = New Telerik.Reporting.TextBox()
        Me.TextBox16 = New Telerik.Reporting.TextBox()
        Me.TextBox17 = New Telerik.Reporting.TextBox()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.ReporteGraficaEstadoAvanceAuditoriaparaSubReport1 = New Com.Alvozo.Reportes.ReporteGraficaEstadoAvanceAuditoriaparaSubReport()
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection()
        CType(Me.AvancedeAuditoria1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotivosSobretiempoSeleccionados1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReporteGraficaEstadoAvanceAuditoriaparaSubReport1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = Telerik.Reporting.Drawing.Unit.Cm(1.8999993801116943R)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport1, Me.SubReport2})
        Me.DetailSection1.KeepTogether = False
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport1
        '
        Me.SubReport1.KeepTogether = False
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.00010000965994549915R), Telerik.Reporting.Drawing.Unit.Cm(0.2999999225139618R))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.ReportSource = Me.AvancedeAuditoria1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(16.09990119934082R), Telerik.Reporting.Drawing.Unit.Cm(0.5999998450279236R))
        '
        'SubReport2
        '
        Me.SubReport2.KeepTogether = False
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.00010011057747760788R), Telerik.Reporting.Drawing.Unit.Cm(1.0999997854232788R))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.ReportSource = Me.MotivosSobretiempoSeleccionados1
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(16.09990119934082R), Telerik.Reporting.Drawing.Unit.Cm(0.5999998450279236R))
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = Telerik.Reporting.Drawing.Unit.Cm(0.6265549659729004R)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Solid
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(12.923051834106445R), Telerik.Reporting.Drawing.Unit.Cm(0.02655513770878315R))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(2.976949453353882R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.29990383982658386R), Telerik.Reporting.Drawing.Unit.Cm(0R))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(12.40009593963623R), Telerik.Reporting.Drawing.Unit.Cm(0.5999998450279236R))
        Me.TextBox19.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = Telerik.Reporting.Drawing.Unit.Cm(4.400000095367432R)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.TextBox18, Me.TextBox1, Me.TextBox15, Me.TextBox16, Me.TextBox17, Me.TextBox2, Me.TextBox8, Me.TextBox10})
        Me.ReportHeaderSection1.KeepTogether = False
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.ReportHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Solid
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(2.3000001907348633R), Telerik.Reporting.Drawing.Unit.Cm(3.667724847793579R))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(11.747090339660645R), Telerik.Reporting.Drawing.Unit.Cm(0.5388886332511902R))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = Telerik.Reporting.Drawing.Unit.Point(12.0R)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteControldeTiempoporEtapa()"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.40476158261299133R), Telerik.Reporting.Drawing.Unit.Cm(2.775132179260254R))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(3.8731448650360107R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.StyleName = "PageInfo"
        Me.TextBox18.Value = "=FechaReporte() + "":"""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(7.785714149475098R), Telerik.Reporting.Drawing.Unit.Cm(0.3677249252796173R))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(8.273445129394531R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=ModuloDato()"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(3.499999761581421R), Telerik.Reporting.Drawing.Unit.Cm(0.3677249252796173R))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(4.173145771026611R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.TextBox15.Style.Font.Bold = True
        Me.TextBox15.StyleName = "PageInfo"
        Me.TextBox15.Value = "=Modulo() + "":"""
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(3.499999761581421R), Telerik.Reporting.Drawing.Unit.Cm(1.1613757610321045R))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(4.173145771026611R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.TextBox16.Style.Font.Bold = True
        Me.TextBox16.StyleName = "PageInfo"
        Me.TextBox16.Value = "=Auditoria() + "":"""
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(7.785714149475098R), Telerik.Reporting.Drawing.Unit.Cm(1.1613757610321045R))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(8.273445129394531R), Telerik.Reporting.Drawing.Unit.Cm(0.6000000238418579R))
        Me.TextBox17.Style.Font.Bold = False
        Me.TextBox17.StyleName = "PageInfo"
        Me.TextBox17.Value = "=obtenerNombreEstudio(Cint(Parameters.IdEstudio))"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(4.505290985107422R), Telerik.Reporting.Drawing.Unit.Cm(2.0608463287353516R))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(9.879898071289062R), Telerik.Reporting.Drawing.Unit.Cm(0.5999998450279236R))
        Me.TextBox2.Value = "=obtenerNombreEmpresa(Cint(Parameters.IdEstudio))"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.40476158261299133R), Telerik.Reporting.Drawing.Unit.Cm(2.0608463287353516R))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(3.8731446266174316R), Telerik.Reporting.Drawing.Unit.Cm(0.5999998450279236R))
        Me.TextBox8.Style.Font.Bold = True
        Me.TextBox8.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(4.505290985107422R), Telerik.Reporting.Drawing.Unit.Cm(2.775132179260254R))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(5.399999618530273R), Telerik.Reporting.Drawing.Unit.Cm(0.5999998450279236R))
        Me.TextBox10.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'SubReport3
        '
        Me.SubReport3.KeepTogether = False
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(Telerik.Reporting.Drawing.Unit.Cm(0.199899822473526R), Telerik.Reporting.Drawing.Unit.Cm(0.09999997168779373R))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.ReportSource = Me.ReporteGraficaEstadoAvanceAuditoriaparaSubReport1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(Telerik.Reporting.Drawing.Unit.Cm(16.000099182128906R), Telerik.Reporting.Drawing.Unit.Cm(0.5999998450279236R))
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = Telerik.Reporting.Drawing.Unit.Cm(0.9000005125999451R)
        Me.ReportFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport3})
        Me.ReportFooterSection1.KeepTogether = False
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'AvanceAuditoriaporEtapa
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1, Me.ReportFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = Telerik.Reporting.Drawing.Unit.Cm(2.539682626724243R)
        Me.PageSettings.Margins.Left = Telerik.Reporting.Drawing.Unit.Cm(2.539682626724243R)
        Me.PageSettings.Margins.Right = Telerik.Reporting.Drawing.Unit.Cm(2.539682626724243R)
        Me.PageSettings.Margins.Top = Telerik.Reporting.Drawing.Unit.Cm(2.539682626724243R)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter2.Name = "IdEtapa"
        ReportParameter3.Name = "IdEstudio"
        ReportParameter3.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.Width = Telerik.Reporting.Drawing.Unit.Cm(16.399999618530273R)
        CType(Me.AvancedeAuditoria1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotivosSobretiempoSeleccionados1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReporteGraficaEstadoAvanceAuditoriaparaSubReport1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents AvancedeAuditoria1 As Com.Alvozo.Reportes.AvancedeAuditoria
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents MotivosSobretiempoSeleccionados1 As Com.Alvozo.Reportes.MotivosSobretiempoSeleccionados
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents ReporteGraficaEstadoAvanceAuditoriaparaSubReport1 As Com.Alvozo.Reportes.ReporteGraficaEstadoAvanceAuditoriaparaSubReport
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
End Class
