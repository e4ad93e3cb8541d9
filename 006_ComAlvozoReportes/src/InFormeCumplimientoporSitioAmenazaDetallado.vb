Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports LogicaNegocio.audEjecutarAuditoria

''' <summary>
''' Report with one group per site (grouped on idSitioSeleccionado). Its header and footer are
''' hidden, so each site shows only the detail subreports.
''' </summary>
Public Class InFormeCumplimientoporSitioAmenazaDetallado
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Subreports appear in order of their vertical Location (letter, cover, contents, objectives,
    ''' results, findings, reasons), not in AddRange order. Moving one changes the section order.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection

    ''' <summary>
    ''' Holds the results subreport at 2.77 cm, the fifth band down. Its IdSitio comes from
    ''' Fields.idSitioSeleccionado, spelled in lowercase as in the group expression, while the other
    ''' site subreports use IdSitioSeleccionado.
    ''' </summary>
    Friend WithEvents SubReport6 As Telerik.Reporting.SubReport

    ''' <summary>
    ''' Holds the reasons subreport, the lowest at 4.17 cm. KeepTogether is False so it may split
    ''' across pages. Its IdSitio comes from the current data row, not from the IdSitioSeleccionado
    ''' report parameter.
    ''' </summary>
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport

    ''' <summary>
    ''' Used as the ReportSource of SubReport3. This one instance serves every detail row.
    ''' </summary>
    Friend WithEvents SubReporteMotivosResultadosporSitioAmenaza1 As Com.Alvozo.Reportes.SubReporteMotivosResultadosporSitioAmenaza

    Friend WithEvents SubReporteResultadosEvaluacionporSitioyAmenaza1 As Com.Alvozo.Reportes.SubReporteResultadosEvaluacionporSitioyAmenaza

    ''' <summary>
    ''' Holds the table of contents. It receives only report parameters and no site field, so its
    ''' inputs are the same on every detail row. Its IdNivel is fed from NivelInforme.
    ''' </summary>
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport

    ''' <summary>
    ''' Holds the delivery letter at the top, Y near 0. It is the only subreport that receives
    ''' IdFechaCorte.
    ''' </summary>
    Friend WithEvents SubReport11 As Telerik.Reporting.SubReport

    Friend WithEvents CartaEntrega1 As Com.Alvozo.Reportes.CartaEntrega

    ''' <summary>
    ''' Group1 breaks on idSitioSeleccionado. GroupKeepTogether.FirstDetail keeps the hidden header
    ''' on the same page as the first detail row of each site.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group

    ''' <summary>
    ''' Only 0.13 cm high and invisible, like the header, so neither adds visible space around a
    ''' site.
    ''' </summary>
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection

    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection

    Friend WithEvents ObjetivoyAlcancePruebasXSitioAmenaza1 As Com.Alvozo.Reportes.ObjetivoyAlcancePruebasXSitioAmenaza

    ''' <summary>
    ''' Holds the findings subreport at 3.47 cm, with KeepTogether False so long findings can flow
    ''' over pages.
    ''' </summary>
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport

    Friend WithEvents SubReporteHallazgosPruebasCumplimiento1 As Com.Alvozo.Reportes.SubReporteHallazgosPruebasCumplimiento

    ''' <summary>
    ''' Holds the cover. Parameter names differ from the parent's: IdNivel takes NivelInforme and
    ''' IdArea takes IdEstudioArea.
    ''' </summary>
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport

    ''' <summary>
    ''' Holds the objectives subreport at 2.07 cm. It takes the site from the row and the area from
    ''' the parameter.
    ''' </summary>
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport

    Friend WithEvents TablaContenido1 As Com.Alvozo.Reportes.TablaContenido

    Friend WithEvents PortadaInformesAuditoriaE61 As Com.Alvozo.Reportes.PortadaInformesAuditoriaE6

    'NOTA: el Diseñador requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim reportParameter83 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter84 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter85 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter86 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter87 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter88 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim reportParameter89 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport4 = New Telerik.Reporting.SubReport()
        Me.TablaContenido1 = New Com.Alvozo.Reportes.TablaContenido()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.SubReporteMotivosResultadosporSitioAmenaza1 = New Com.Alvozo.Reportes.SubReporteMotivosResultadosporSitioAmenaza()
        Me.SubReport6 = New Telerik.Reporting.SubReport()
        Me.SubReporteResultadosEvaluacionporSitioyAmenaza1 = New Com.Alvozo.Reportes.SubReporteResultadosEvaluacionporSitioyAmenaza()
        Me.SubReport11 = New Telerik.Reporting.SubReport()
        Me.CartaEntrega1 = New Com.Alvozo.Reportes.CartaEntrega()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.SubReporteHallazgosPruebasCumplimiento1 = New Com.Alvozo.Reportes.SubReporteHallazgosPruebasCumplimiento()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.PortadaInformesAuditoriaE61 = New Com.Alvozo.Reportes.PortadaInformesAuditoriaE6()
        Me.SubReport5 = New Telerik.Reporting.SubReport()
        Me.ObjetivoyAlcancePruebasXSitioAmenaza1 = New Com.Alvozo.Reportes.ObjetivoyAlcancePruebasXSitioAmenaza()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteMotivosResultadosporSitioAmenaza1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteResultadosEvaluacionporSitioyAmenaza1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteHallazgosPruebasCumplimiento1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PortadaInformesAuditoriaE61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObjetivoyAlcancePruebasXSitioAmenaza1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(4.8677248954772949R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport4, Me.SubReport3, Me.SubReport6, Me.SubReport11, Me.SubReport1, Me.SubReport2, Me.SubReport5})
        Me.DetailSection1.KeepTogether = False
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39990016818046569R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.3677247762680054R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport4.ReportSource = Me.TablaContenido1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110099792480469R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.KeepTogether = False
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.167724609375R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.IdSitioSeleccionado"))
        Me.SubReport3.ReportSource = Me.SubReporteMotivosResultadosporSitioAmenaza1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.107837677001953R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport6
        '
        Me.SubReport6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.7677247524261475R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport6.Name = "SubReport6"
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.idSitioSeleccionado"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport6.ReportSource = Me.SubReporteResultadosEvaluacionporSitioyAmenaza1
        Me.SubReport6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport11
        '
        Me.SubReport11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.5229478950450357E-08R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport11.Name = "SubReport11"
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Fields.IdSitioSeleccionado"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Parameters.IdEstudioArea"))
        Me.SubReport11.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=Parameters.IdFechaCorte"))
        Me.SubReport11.ReportSource = Me.CartaEntrega1
        Me.SubReport11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.KeepTogether = False
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.4677250385284424R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Fields.IdSitioSeleccionado"))
        Me.SubReport1.ReportSource = Me.SubReporteHallazgosPruebasCumplimiento1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40000009536743164R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6677248477935791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.IdSitioSeleccionado"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdArea", "=Parameters.IdEstudioArea"))
        Me.SubReport2.ReportSource = Me.PortadaInformesAuditoriaE61
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.39999988675117493R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0677249431610107R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Fields.IdSitioSeleccionado"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=Parameters.IdEstudioArea"))
        Me.SubReport5.ReportSource = Me.ObjetivoyAlcancePruebasXSitioAmenaza1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.110000610351562R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59979963302612305R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idSitioSeleccionado")})
        Me.Group1.GroupKeepTogether = Telerik.Reporting.GroupKeepTogether.FirstDetail
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.KeepTogether = False
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.GroupFooterSection1.PrintOnEveryPage = True
        Me.GroupFooterSection1.Style.Visible = False
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227514922618866R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        Me.GroupHeaderSection1.PrintOnEveryPage = True
        Me.GroupHeaderSection1.Style.Visible = False
        '
        'InFormeCumplimientoporSitioAmenazaDetallado
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        reportParameter83.Name = "IdEmpresa"
        reportParameter83.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter84.Name = "IdEstudio"
        reportParameter84.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter85.Name = "IdEtapa"
        reportParameter86.Name = "NivelInforme"
        reportParameter87.Name = "IdSitioSeleccionado"
        reportParameter88.Name = "IdEstudioArea"
        reportParameter88.Type = Telerik.Reporting.ReportParameterType.[Integer]
        reportParameter89.Name = "IdFechaCorte"
        reportParameter89.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(reportParameter83)
        Me.ReportParameters.Add(reportParameter84)
        Me.ReportParameters.Add(reportParameter85)
        Me.ReportParameters.Add(reportParameter86)
        Me.ReportParameters.Add(reportParameter87)
        Me.ReportParameters.Add(reportParameter88)
        Me.ReportParameters.Add(reportParameter89)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.799999237060547R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteMotivosResultadosporSitioAmenaza1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteResultadosEvaluacionporSitioyAmenaza1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteHallazgosPruebasCumplimiento1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PortadaInformesAuditoriaE61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObjetivoyAlcancePruebasXSitioAmenaza1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Public Sub New()
        InitializeComponent()
        ' With DataSource left as Nothing, Telerik raises NeedDataSource, which loads the sites at
        ' render time.
        Me.DataSource = Nothing
    End Sub

    Dim _idEtapa As String
    ''' <summary>
    ''' Kept as String to match the IdEtapa report parameter, which has no Integer type unlike the
    ''' other ids.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal Value As String)
            ' Each setter writes the matching report parameter before the field, so both hold the
            ' same value for the subreport bindings.
            InicializarEtapa(Value)
            _idEtapa = Value
        End Set
    End Property

    ''' <summary>
    ''' The string key must match a parameter name added in InitializeComponent. Renaming one side
    ''' alone leaves the setter without its parameter, so that value never reaches the subreport
    ''' bindings.
    ''' </summary>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal Value As Integer)
            InicializarEstudio(Value)
            _idEstudio = Value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal Value As Integer)
            InicializarEmpresa(Value)
            _idEmpresa = Value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Dim _nivelInforme As String
    Public Property NivelInforme() As String
        Get
            Return _nivelInforme
        End Get
        Set(ByVal Value As String)
            InicializarNivel(Value)
            _nivelInforme = Value
        End Set
    End Property

    Protected Sub InicializarNivel(ByVal NivelInforme As String)
        Me.ReportParameters("NivelInforme").Value = NivelInforme
    End Sub

    ''' <summary>
    ''' Like IdEtapa and NivelInforme, this report parameter is given no Type. The subreports read
    ''' the site from the data row, so this value acts only as a filter for the site query.
    ''' </summary>
    Dim _idSitioSeleccionado As String
    Public Property IdSitioSeleccionado() As String
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal Value As String)
            InicializarSitio(Value)
            _idSitioSeleccionado = Value
        End Set
    End Property

    Protected Sub InicializarSitio(ByVal IdSitioSeleccionado As String)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitioSeleccionado
    End Sub

    Dim _idEstudioArea As Integer
    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal Value As Integer)
            InicializarArea(Value)
            _idEstudioArea = Value
        End Set
    End Property

    Protected Sub InicializarArea(ByVal IdEstudioArea As Integer)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    Dim _idFechaCorte As Integer
    Public Property IdFechaCorte() As Integer
        Get
            Return _idFechaCorte
        End Get
        Set(ByVal Value As Integer)
            InicializarFechaCorte(Value)
            _idFechaCorte = Value
        End Set
    End Property

    Protected Sub InicializarFechaCorte(ByVal IdFechaCorte As Integer)
        Me.ReportParameters("IdFechaCorte").Value = IdFechaCorte
    End Sub

    ''' <summary>
    ''' Shared, so it can be read without an instance. It returns the localized reasons title from
    ''' the Idioma resources.
    ''' </summary>
    Public Shared Function Motivos() As String
        Return My.Resources.Idioma.MotivosInforme
    End Function

    'Manejador del origen de datos del reporte
    Protected Sub InformeCumplimientoporSitioyAmenaza_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        'Establece la conexión con la fuente de datos.
        Dim objReportObject As Processing.Report = sender
        ' A new data-access object is created on every NeedDataSource call. Nothing is kept
        ' between renders.
        Dim audDaoCartaAuditoria As New audDaoCartaAuditoria()
        ' The query takes the property fields, not the report parameters. A value set only through
        ' ReportParameters does not reach this query. Area and cut-off date go only to the
        ' subreports.
        Dim Ds As DataSet = audDaoCartaAuditoria.ConsultarSitiosParaInforme(IdEstudio, IdEtapa, IdSitioSeleccionado, "")
        Dim Dt As New DataTable("Table")
        ' The first result table is copied into one named "Table" so that the DataMember set below
        ' finds it. A DataSet with no tables throws here.
        Dt.Merge(Ds.Tables(0))
        ' Set on the processing instance passed as sender, so the definition's DataSource stays
        ' Nothing.
        objReportObject.DataMember = "Table"
        ' Each row becomes one detail row, and rows sharing idSitioSeleccionado fall into one
        ' group. For example, rows for sites 3, 3 and 5 make two groups and three detail rows, so
        ' every subreport renders three times.
        objReportObject.DataSource = Dt

    End Sub

    ''' <summary>
    ''' Shared like Motivos. It returns the localized findings-and-recommendations-by-site title.
    ''' </summary>
    Public Shared Function HallazgosporSitio() As String
        Return My.Resources.Idioma.HallazgosyRecomendacionesxSitio
    End Function

End Class
