Imports Telerik.Reporting
Imports System.Resources
Imports Telerik.Reporting.Processing
Imports Microsoft.VisualBasic

Partial Class ReporteSegmentos
    Inherits Telerik.Reporting.Report
    'Nota: el Diseñador de informes requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de informes.  
    'No lo modifique con el editor de código.
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteSegmentos))
		Dim reportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
		Me.PageHeaderSection1 = New Telerik.Reporting.PageHeaderSection()
		Me.DetailSection1 = New Telerik.Reporting.DetailSection()
		Me.TextBox7 = New Telerik.Reporting.TextBox()
		Me.TextBox8 = New Telerik.Reporting.TextBox()
		Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
		Me.pageInfoTextBox = New Telerik.Reporting.TextBox()
		Me.TextBox10 = New Telerik.Reporting.TextBox()
		Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
		Me.TextBox1 = New Telerik.Reporting.TextBox()
		Me.Shape2 = New Telerik.Reporting.Shape()
		Me.TextBox2 = New Telerik.Reporting.TextBox()
		Me.TextBox3 = New Telerik.Reporting.TextBox()
		Me.txtTitulo = New Telerik.Reporting.TextBox()
		Me.TextBox42 = New Telerik.Reporting.TextBox()
		Me.TextBox41 = New Telerik.Reporting.TextBox()
		Me.TextBox40 = New Telerik.Reporting.TextBox()
		Me.Group1 = New Telerik.Reporting.Group()
		Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
		Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
		Me.TextBox5 = New Telerik.Reporting.TextBox()
		Me.TextBox4 = New Telerik.Reporting.TextBox()
		Me.TextBox6 = New Telerik.Reporting.TextBox()
		CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
		'
		'PageHeaderSection1
		'
		Me.PageHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502746, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageHeaderSection1.Name = "PageHeaderSection1"
		'
		'DetailSection1
		'
		Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.79999977350234985, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox7, Me.TextBox8})
		Me.DetailSection1.Name = "DetailSection1"
		'
		'TextBox7
		'
		Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.9015872478485107, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.026555137708783152, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(13.222850799560547, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox7.Value = "=Fields.nombreSegmento"
		'
		'TextBox8
		'
		Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.60000002384185791, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.026555137708783152, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox8.Value = "=Fields.idSegmento"
		'
		'PageFooterSection1
		'
		Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.826454758644104, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox10})
		Me.PageFooterSection1.Name = "PageFooterSection1"
		'
		'pageInfoTextBox
		'
		Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(11.714815139770508, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.14106953144073486, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.pageInfoTextBox.Name = "pageInfoTextBox"
		Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.5814814567565918, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888899087905884, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
		Me.pageInfoTextBox.StyleName = "PageInfo"
		Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
		'
		'TextBox10
		'
		Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.19239315390586853, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.14106953144073486, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox10.Name = "TextBox10"
		Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(11.499798774719238, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888863325119019, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox10.Value = "=Licencia()"
		'
		'ReportHeaderSection1
		'
		Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(4.383368968963623, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox1, Me.Shape2, Me.TextBox2, Me.TextBox3, Me.txtTitulo, Me.TextBox42, Me.TextBox41, Me.TextBox40})
		Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
		Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
		Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
		'
		'TextBox1
		'
		Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.173344612121582, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.9677248001098633, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8735446929931641, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888875246047974, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox1.Style.Font.Bold = False
		Me.TextBox1.StyleName = "PageInfo"
		Me.TextBox1.Value = "=NOW().toString(""dd/MM/yyyy"")"
		'
		'Shape2
		'
		Me.Shape2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.0, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.251093864440918, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Shape2.Name = "Shape2"
		Me.Shape2.ShapeType = New Telerik.Reporting.Drawing.Shapes.LineShape(Telerik.Reporting.Drawing.Shapes.LineDirection.EW)
		Me.Shape2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.296297073364258, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.13227534294128418, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.Shape2.Style.LineWidth = New Telerik.Reporting.Drawing.Unit(2.0, Telerik.Reporting.Drawing.UnitType.Point)
		'
		'TextBox2
		'
		Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.21186991035938263, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6677249670028687, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8536677360534668, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888863325119019, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox2.Style.Font.Bold = True
		Me.TextBox2.Value = "=NombreEmpresa() + "":"""
		'
		'TextBox3
		'
		Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.173344612121582, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6677249670028687, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.122951507568359, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888863325119019, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox3.Value = "=NombreEmpresaActual(Cint(Parameters.IdEmpresa))"
		'
		'txtTitulo
		'
		Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29999992251396179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6677248477935791, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.txtTitulo.Name = "txtTitulo"
		Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.996297836303711, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888863325119019, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
		Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0, Telerik.Reporting.Drawing.UnitType.Point)
		Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
		Me.txtTitulo.Value = "=ReporteSegmentos()"
		'
		'TextBox42
		'
		Me.TextBox42.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.21186991035938263, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.9677248001098633, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox42.Name = "TextBox42"
		Me.TextBox42.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.53888869285583496, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox42.Style.Font.Bold = True
		Me.TextBox42.StyleName = "PageInfo"
		Me.TextBox42.Value = "=FechaReporte() + "":"""
		'
		'TextBox41
		'
		Me.TextBox41.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.0812821388244629, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.2677249908447266, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox41.Name = "TextBox41"
		Me.TextBox41.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.215014457702637, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox41.Style.Font.Bold = False
		Me.TextBox41.StyleName = "PageInfo"
		Me.TextBox41.Value = "=ModuloDato()"
		'
		'TextBox40
		'
		Me.TextBox40.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.19239315390586853, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.2677249908447266, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox40.Name = "TextBox40"
		Me.TextBox40.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox40.Style.Font.Bold = True
		Me.TextBox40.StyleName = "PageInfo"
		Me.TextBox40.Value = "=Modulo() + "":"""
		'
		'Group1
		'
		Me.Group1.GroupFooter = Me.GroupFooterSection1
		Me.Group1.GroupHeader = Me.GroupHeaderSection1
		'
		'GroupFooterSection1
		'
		Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502746, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.GroupFooterSection1.Name = "GroupFooterSection1"
		'
		'GroupHeaderSection1
		'
		Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.81101113557815552, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5, Me.TextBox4, Me.TextBox6})
		Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
		'
		'TextBox5
		'
		Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(2.6809523105621338, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.053110275417566299, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.7925939559936523, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000061988830566, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox5.Style.Font.Bold = True
		Me.TextBox5.Value = "=Fields.nombreAgente"
		'
		'TextBox4
		'
		Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29999992251396179, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.053110275417566299, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.0, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox4.Style.Font.Bold = True
		Me.TextBox4.Value = "=Fields.idAgente"
		'
		'TextBox6
		'
		Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.826454162597656, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.053111083805561066, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.4698431491851807, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
		Me.TextBox6.Style.Font.Bold = True
		Me.TextBox6.Value = "=TipoAgente(Fields.interno)"
		'
		'ReporteSegmentos
		'
		Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
		Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.PageHeaderSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1})
		Me.PageSettings.Landscape = False
		Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
		Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
		reportParameter1.Name = "IdEmpresa"
		reportParameter1.Type = Telerik.Reporting.ReportParameterType.[Integer]
		Me.ReportParameters.Add(reportParameter1)
		Me.Style.BackgroundColor = System.Drawing.Color.White
		Me.Width = New Telerik.Reporting.Drawing.Unit(16.481382369995117, Telerik.Reporting.Drawing.UnitType.Cm)
		CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

	End Sub
#Region "Métodos"
    Private Sub ReporteSegmentos_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport As Telerik.Reporting.Processing.Report = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim daoSegmentoSgr As Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoSegmento = Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Alvozo.AccesoDatos.LocalizadorAccesoDatos.DaoSegmento)
        Dim ds As Alvozo.LogicaNegocio.DsSegmento = daoSegmentoSgr.ConsultarSegmentoPoridAgente(IdAgente)
        Dim dataSource As New DataTable("Table")
        dataSource.Merge(ds.TblSegmento)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dataSource
    End Sub
#End Region

#Region "Idioma"
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloParametrizacion
    End Function
    Public Shared Function ReporteSegmentos() As String
        Return My.Resources.Idioma.ReporteSegmentos
    End Function
    Public Shared Function TipoAgente(ByVal interno As Boolean) As String
        If interno = True Then
            Return My.Resources.Idioma.Interno
        Else
            Return My.Resources.Idioma.Externo
        End If
    End Function
    Public Shared Function Licencia() As String
        Dim servicio As Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = DirectCast(Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa), Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet = dao.LicenciaAdquirida
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
#End Region
End Class
