Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos


''' <summary>
''' The outer ungrouped Group2 prints the "c)" section title once. Group1 repeats per
''' idSitioSeleccionado, with the site name and column labels in its header. Its footer holds the
''' count sum, a fixed 100 and the chart subreport for that site.
''' </summary>
Public Class SubReporteMotivosResultadosporSitioAmenaza
    Inherits Telerik.Reporting.Report

    'NOTE: The following procedure is required by the telerik Reporting Designer
    'It can be modified using the telerik Reporting Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox14 = New Telerik.Reporting.TextBox()
        Me.TextBox13 = New Telerik.Reporting.TextBox()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.TextBox3 = New Telerik.Reporting.TextBox()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox2 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        Me.Group2 = New Telerik.Reporting.Group()
        Me.GroupHeaderSection2 = New Telerik.Reporting.GroupHeaderSection()
        Me.GroupFooterSection2 = New Telerik.Reporting.GroupFooterSection()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.SubReporteGraficaMotivosSitioyAmenaza1 = New Com.Alvozo.Reportes.SubReporteGraficaMotivosSitioyAmenaza()
        CType(Me.SubReporteGraficaMotivosSitioyAmenaza1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.9277138113975525R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox6, Me.TextBox7, Me.TextBox14, Me.TextBox13})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.355000019073486R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.05028724670410156R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.072121024131775R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox6.Value = "=Fields.porcentaje"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.976874589920044R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.05028724670410156R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2495440244674683R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox7.Value = "=Fields.numeroveces"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.69632887840271R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.05028724670410156R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.2038793563842773R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox14.Value = "=Fields.Motivo"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.08070389181375504R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.05028724670410156R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5886711478233337R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox13.Value = "=Fields.idMotivoIoNC"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.315624713897705R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.1114975214004517R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox11.Style.Font.Bold = True
        Me.TextBox11.Value = "=Porcentaje()"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.976874589920044R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2495441436767578R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox9.Style.Font.Bold = True
        Me.TextBox9.Value = "=CantidadVeces()"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.7087500095367432R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.191457986831665R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox20.Style.Font.Bold = True
        Me.TextBox20.Value = "=Motivo()"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.09312502294778824R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.36708322167396545R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.5762500166893005R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox21.Style.Font.Bold = True
        Me.TextBox21.Value = "=Id()"
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idSitioSeleccionado")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(2.000000238418579R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox3, Me.TextBox4, Me.TextBox22, Me.SubReport1})
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.6963288187980652R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(3.941853719879873E-05R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.191457986831665R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox3.Style.Font.Bold = True
        Me.TextBox3.Value = "=Totales()"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.976874589920044R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(3.941853719879873E-05R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2495440244674683R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox4.Value = "=Sum(Fields.numeroveces)"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.355000019073486R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.072121024131775R, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.2000001221895218R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox22.Value = "=100"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(1.6045618057250977R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox20, Me.TextBox21, Me.TextBox9, Me.TextBox11, Me.TextBox2, Me.TextBox1})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.600200653076172R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.20000004768371582R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.722651481628418R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Value = "=CargarSitioPrueba(Fields.idSitioSeleccionado)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.20000004768371582R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.6000001430511475R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = True
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox1.Value = "=SitioPrueba()"
        '
        'Group2
        '
        Me.Group2.GroupFooter = Me.GroupFooterSection2
        Me.Group2.GroupHeader = Me.GroupHeaderSection2
        '
        'GroupHeaderSection2
        '
        Me.GroupHeaderSection2.Height = New Telerik.Reporting.Drawing.Unit(0.89999991655349731R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection2.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5})
        Me.GroupHeaderSection2.Name = "GroupHeaderSection2"
        '
        'GroupFooterSection2
        '
        Me.GroupFooterSection2.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection2.Name = "GroupFooterSection2"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.20000004768371582R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.122848510742188R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Solid
        Me.TextBox5.Style.Color = System.Drawing.Color.Black
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Value = "=""c) ""+Motivos()"
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.6570426821708679R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.99999970197677612R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Fields.IdSitioSeleccionado"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.ReportSource = Me.SubReporteGraficaMotivosSitioyAmenaza1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.665807723999023R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReporteMotivosResultadosporSitioAmenaza
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group2, Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1, Me.ReportFooterSection1, Me.GroupHeaderSection2, Me.GroupFooterSection2})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        reportParameter1.Name = "IdEmpresa"
        reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter2.Name = "IdEstudio"
        reportParameter3.Name = "IdEtapa"
        reportParameter4.Name = "IdSitio"
        Me.ReportParameters.Add(reportParameter1)
        Me.ReportParameters.Add(reportParameter2)
        Me.ReportParameters.Add(reportParameter3)
        Me.ReportParameters.Add(reportParameter4)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.507936477661133R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.SubReporteGraficaMotivosSitioyAmenaza1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' The fields below are the designer items created in InitializeComponent. Report expressions
    ''' and the Groups and Items collections refer to them by these instances, so removing one also
    ''' means removing its setup code there.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox13 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Group1 splits the rows by idSitioSeleccionado. It only forms per-site blocks if rows of the
    ''' same site are adjacent or the grouping sorts them.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    ''' <summary>
    ''' One chart instance serves every site footer. The site is passed through the
    ''' IdSitioSeleccionado parameter each time.
    ''' </summary>
    Friend WithEvents SubReporteGraficaMotivosSitioyAmenaza1 As SubReporteGraficaMotivosSitioyAmenaza
    ''' <summary>
    ''' TextBox2 shows the site name by calling CargarSitioPrueba with the group's
    ''' idSitioSeleccionado. That is one data-access call per site group.
    ''' </summary>
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents Group2 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection2 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection2 As Telerik.Reporting.GroupHeaderSection
    ''' <summary>
    ''' TextBox5 is the section title in Group2's header. It joins "c) " with the text returned by
    ''' Motivos().
    ''' </summary>
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox

    ''' <summary>
    ''' The getter returns the private field. The NeedDataSource handler never reads it.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is set before the field, so both hold the same value after
            ' assignment.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' Sets ReportParameters by name. The parameter added in InitializeComponent must keep exactly
    ''' this name, or the assignment fails.
    ''' </summary>
    Protected Sub InicializarEstudio(IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Setting this writes the IdEmpresa report parameter, which InitializeComponent declares as
    ''' Integer. The data query in NeedDataSource does not use it.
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

    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub


    ''' <summary>
    ''' The stage reaches the query in NeedDataSource through the IdEtapa parameter. It is also
    ''' forwarded to the chart subreport as =Parameters.IdEtapa.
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

    Protected Sub InicializarEtapa(IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub



    ''' <summary>
    ''' Declared without a return type, so it returns Object. Every call creates a new service
    ''' lookup and loads the whole study.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)

        Dim iServicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = iServicio.CargarEstudio(idEstudio)

        ' Expects the study to exist. Row 0 is read without checking the row count.
        Return dsEstudio.TblEstudio(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Takes a study id, not a company id. The company name is read from the loaded study's row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)

        Dim iServicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = iServicio.CargarEstudio(idEstudio)

        ' Same precondition as obtenerNombreEstudio: row 0 must exist.
        Return dsEstudio.TblEstudio(0).nombreEmpresa

    End Function

    ''' <summary>
    ''' The functions returning resource text are report user functions. Expressions such as =Id(),
    ''' =Motivo(), =Totales() and =CantidadVeces() call them by name, so renaming one breaks the
    ''' matching TextBox value.
    ''' </summary>
    Public Shared Function Pagina() As String

        Return My.Resources.Idioma.Pagina

    End Function

    Public Shared Function Id() As String

        Return My.Resources.Idioma.Id

    End Function

    ''' <summary>
    ''' Returns the MotivoIncumplimiento text. This becomes the header label above the Motivo
    ''' column.
    ''' </summary>
    Public Shared Function Motivo() As String

        Return My.Resources.Idioma.MotivoIncumplimiento

    End Function

    Public Shared Function Totales() As String

        Return My.Resources.Idioma.Totales

    End Function

    Public Shared Function CantidadVeces() As String

        Return My.Resources.Idioma.CantidadVeces

    End Function

    Public Shared Function porcentaje() As String

        Return My.Resources.Idioma.PorcentajeMotivos

    End Function

    ''' <summary>
    ''' Returns the same resource as SitioPrueba. The group header expression uses SitioPrueba.
    ''' </summary>
    Public Shared Function Sitio() As String

        Return My.Resources.Idioma.SitioPrueba

    End Function

    Public Shared Function Auditoria() As String

        Return My.Resources.Idioma.Auditoria

    End Function

    Public Shared Function NombreEmpresa() As String

        Return My.Resources.Idioma.NombreEmpresaShort

    End Function


    Public Shared Function ReporteMotivosResultadosXSitioAmenaza() As String

        Return My.Resources.Idioma.MotivosResultadosporSitioyAmenazaPC

    End Function

    Public Shared Function Motivos() As String

        Return My.Resources.Idioma.MotivosInforme

    End Function

    ''' <summary>
    ''' The site set here is the filter for the outer query in NeedDataSource. Each resulting site
    ''' row is then queried again on its own.
    ''' </summary>
    Public Property IdSitio() As String
        Get
            Return _IdSitio
        End Get
        Set(ByVal value As String)
            InicializarSitio(value)
            _IdSitio = value
        End Set
    End Property

    Protected Sub InicializarSitio(IdSitio As String)
        ReportParameters("IdSitio").Value = IdSitio
    End Sub
    ''' <summary>
    ''' Returns an empty string when the site has no row, so the group header still renders.
    ''' </summary>
    Public Shared Function CargarSitioPrueba(ByVal idSitioSeleccionado As Integer)
        ' Declared without a return type, so it returns the column value as Object, or "" when no
        ' row is found.
        Dim dao As DaoSitio = New DaoSitio()
        Dim ds As DataSet
        ds = dao.ConsultarSitioporIdSitioSeleccionado(idSitioSeleccionado)
        ' Only the row count is checked. The query must still return at least one table.
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0).Item("nombresitio")
        End If

        Return ""

    End Function

    Public Shared Function SitioPrueba() As String

        Return My.Resources.Idioma.SitioPrueba

    End Function

    ''' <summary>
    ''' Runs when the report is processed. The parameters are read from the processing instance, not
    ''' from the properties, so values set through IdEstudio, IdEtapa and IdSitio reach this code
    ''' only through ReportParameters.
    ''' </summary>
    Protected Sub SubReporteMotivosResultadosporSitioAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance. Parameters here hold the values actually used for
        ' this run.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Only study, stage and site feed the query. The IdEmpresa parameter is not read here.
        Dim iParametroIdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        Dim iParametroIdEtapa As String = processingReport.Parameters("IdEtapa").ToString
        Dim iParametroIdSitio As String = processingReport.Parameters("IdSitio").ToString
        Dim servicio As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim daoResultadosporSitioAmenaza As New audDaoResultadosEvaluacionCumplimientoporSitioAmenaza
        Dim dsMotivosSitio As DataSet
        ' The three trailing empty strings are passed for the remaining filters of this query.
        dsMotivosSitio = daoResultadosporSitioAmenaza.CantidadMotivosporSitioyAmenaza(iParametroIdEstudio, iParametroIdEtapa, iParametroIdSitio, "", "", "")

        ' Holds the total of numeroveces for one site at a time. The inner query fills it on each
        ' pass of the outer loop.
        Dim totalTotales As Integer = 0
        Dim dsMotivosSitio2 As DataSet
        ' Each site row is queried again for that site alone, so its percentage is measured
        ' against that site's total rather than the whole result.
        For Each row1 As DataRow In dsMotivosSitio.Tables(0).Rows
            ' The site id from the current outer row goes in the site argument. This limits the
            ' inner query to that one site.
            dsMotivosSitio2 = daoResultadosporSitioAmenaza.CantidadMotivosporSitioyAmenaza(iParametroIdEstudio, iParametroIdEtapa, row1("idSitioSeleccionado"), "", "", "")
            ' Compute returns an Object. Its text is converted back to Integer when added to the
            ' total.
            totalTotales += dsMotivosSitio2.Tables(0).Compute("sum(numeroveces)", "").ToString
            ' Each row2 gets the same value, computed from row1's count and not row2's. After the
            ' loop, row1 holds that value. If the inner table has no rows, row1's porcentaje stays
            ' as the query returned it. Example: inner counts 2 and 6 give a total of 8. With a
            ' row1 count of 2, the result is 2*100/8 = 25, which becomes "25.00" and then 25.00D.
            For Each row2 As DataRow In dsMotivosSitio2.Tables(0).Rows
                ' The percentage is rounded to two decimals by formatting and parsing back. For
                ' example, 1 * 100 / 3 = 33.333… becomes "33.33" and then 33.33D. Format and CDec
                ' both use the current culture, so the round trip stays consistent.
                row2("porcentaje") = CDec(Format((row1("numeroveces") * 100) / totalTotales, "#,##0.00"))
                ' Only the outer table's rows reach the report. The inner tables are used only for
                ' their totals and are then discarded, so this copy is what the detail section
                ' shows.
                row1("porcentaje") = row2("porcentaje")
            Next
            ' Reset so the next site's total does not include this site's counts.
            totalTotales = 0
        Next

        ' Merge into a table named "Table" so that it matches the DataMember set on the next line.
        Dim resultadoMotivos As New DataTable("Table")
        ' Merge brings the outer table's columns and rows, including the percentages written
        ' above, into the new table named "Table".
        resultadoMotivos.Merge(dsMotivosSitio.Tables(0))
        ' The DataMember must match the merged table's name. The group and detail expressions then
        ' read idSitioSeleccionado, Motivo, numeroveces and porcentaje from it.
        processingReport.DataMember = "Table"
        processingReport.DataSource = resultadoMotivos
    End Sub

    Public Shared Function Modulo() As String

        Return My.Resources.Idioma.Modulo

    End Function


    Public Shared Function ModuloDato() As String

        Return My.Resources.Idioma.ModuloAuditoria

    End Function

    Public Shared Function FechaPlan() As String

        Return My.Resources.Idioma.FechaPlan

    End Function

    Public Shared Function FechaReporte() As String

        Return My.Resources.Idioma.FechaReporte

    End Function

    ''' <summary>
    ''' The name comes from the first row of LicenciaAdquirida. The Idioma.Licencia text is put
    ''' before it.
    ''' </summary>
    Public Shared Function Licencia() As String

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim Dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = Dao.LicenciaAdquirida()
        ' Expects at least one licence row. The first row's company name is appended after a
        ' space.
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

    Public Shared Function RIvsRR() As String

        Return My.Resources.Idioma.RIvsRR

    End Function

    Public Shared Function NivelRiesgo() As String

        Return My.Resources.Idioma.Riesgo

    End Function
    ''' <summary>
    ''' The private fields only mirror the values written through the properties. The report data
    ''' path reads the ReportParameters instead.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idEtapa As String
    ''' <summary>
    ''' InitializeComponent must run first. It adds the four ReportParameters that the Inicializar
    ''' methods index by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The data source is cleared so that the NeedDataSource handler runs and supplies the
        ' rows.
        Me.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' Backing field for IdSitio. Like the other fields, it is written only by its property setter.
    ''' </summary>
    Private _IdSitio As String
End Class
