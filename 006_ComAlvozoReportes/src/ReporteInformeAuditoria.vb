Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' One detail row per site returned by the query. Each subreport gets its site from
''' Fields.idSitioSeleccionado, and everything else from this report's parameters.
''' </summary>
Public Class ReporteInformeAuditoria
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Each row from the site query renders this section once. Its eight subreports stack about
    ''' 0.76 cm apart, so by position they run in this order: SubReport2 (CartaEntrega), 4
    ''' (Portada), 1 (TablaContenido), 3, 5, 6, 7 and 8.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents SubReport4 As Telerik.Reporting.SubReport
    Friend WithEvents PortadaInformeAuditoria1 As Com.Alvozo.Reportes.PortadaInformeAuditoria
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    ''' <summary>
    ''' SubReport1 passes this subreport only the company, study, stage and level parameters and no
    ''' site value, so it gets the same inputs on every row.
    ''' </summary>
    Friend WithEvents TablaContenido1 As Com.Alvozo.Reportes.TablaContenido
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    Friend WithEvents CartaEntrega1 As Com.Alvozo.Reportes.CartaEntrega
    ''' <summary>
    ''' Group1 breaks on Fields.idSitioSeleccionado. Its header and footer are hidden, so it groups
    ''' rows by site without printing anything of its own.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents SubReport3 As Telerik.Reporting.SubReport
    Friend WithEvents IaObjetivoSitioAmenaza1 As Com.Alvozo.Reportes.IAObjetivoSitioAmenaza
    Friend WithEvents SubReport5 As Telerik.Reporting.SubReport
    Friend WithEvents IaAlcanceSitioAmenaza1 As Com.Alvozo.Reportes.IAAlcanceSitioAmenaza
    Friend WithEvents SubReport6 As Telerik.Reporting.SubReport
    Friend WithEvents IaResultadoSitioAmenazaA1 As Com.Alvozo.Reportes.IAResultadoSitioAmenazaA
    Friend WithEvents SubReport7 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteHallazgosPruebasCumplimiento1 As Com.Alvozo.Reportes.SubReporteHallazgosPruebasCumplimiento
    Friend WithEvents SubReport8 As Telerik.Reporting.SubReport
    Friend WithEvents IaResultadoSitioAmenazaC1 As Com.Alvozo.Reportes.IAResultadoSitioAmenazaC
    ''' <summary>
    ''' The property setters fill these backing fields and NeedDataSource reads them. A field that
    ''' was never set stays Nothing or 0, and the query only uses the study, stage and site fields.
    ''' </summary>
    Private _idEtapa As String
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _NivelInforme As String
    Private _idSitioSeleccionado As String
    Private _idEstudioArea As String

    Private Sub InitializeComponent()
        Dim param_IdEmpresa As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim param_IdEstudio As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim param_IdSitioSeleccionado As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim param_IdEtapa As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim param_NivelInforme As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim param_IdEstudioArea As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport4 = New Telerik.Reporting.SubReport()
        Me.PortadaInformeAuditoria1 = New Com.Alvozo.Reportes.PortadaInformeAuditoria()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.TablaContenido1 = New Com.Alvozo.Reportes.TablaContenido()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.CartaEntrega1 = New Com.Alvozo.Reportes.CartaEntrega()
        Me.SubReport3 = New Telerik.Reporting.SubReport()
        Me.IaObjetivoSitioAmenaza1 = New Com.Alvozo.Reportes.IAObjetivoSitioAmenaza()
        Me.SubReport5 = New Telerik.Reporting.SubReport()
        Me.IaAlcanceSitioAmenaza1 = New Com.Alvozo.Reportes.IAAlcanceSitioAmenaza()
        Me.SubReport6 = New Telerik.Reporting.SubReport()
        Me.IaResultadoSitioAmenazaA1 = New Com.Alvozo.Reportes.IAResultadoSitioAmenazaA()
        Me.SubReport7 = New Telerik.Reporting.SubReport()
        Me.SubReporteHallazgosPruebasCumplimiento1 = New Com.Alvozo.Reportes.SubReporteHallazgosPruebasCumplimiento()
        Me.SubReport8 = New Telerik.Reporting.SubReport()
        Me.IaResultadoSitioAmenazaC1 = New Com.Alvozo.Reportes.IAResultadoSitioAmenazaC()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        CType(Me.PortadaInformeAuditoria1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IaObjetivoSitioAmenaza1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IaAlcanceSitioAmenaza1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IaResultadoSitioAmenazaA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteHallazgosPruebasCumplimiento1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IaResultadoSitioAmenazaC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(6.0846562385559082, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport4, Me.SubReport1, Me.SubReport2, Me.SubReport3, Me.SubReport5, Me.SubReport6, Me.SubReport7, Me.SubReport8})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport4
        '
        Me.SubReport4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396820902824402, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.8835978507995605, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport4.Name = "SubReport4"
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.idSitioSeleccionado"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport4.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=0"))
        Me.SubReport4.ReportSource = Me.PortadaInformeAuditoria1
        Me.SubReport4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.600101470947266, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.62962931394577026, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396820902824402, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.6455028057098389, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport1.ReportSource = Me.TablaContenido1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.600101470947266, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.62962931394577026, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396820902824402, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.12169308215379715, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("NivelInforme", "=Parameters.NivelInforme"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Fields.idSitioSeleccionado"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudioArea", "=0"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdFechaCorte", "=0"))
        Me.SubReport2.ReportSource = Me.CartaEntrega1
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.600101470947266, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.76170486211776733, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport3
        '
        Me.SubReport3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396761298179626, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.4074075222015381, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport3.Name = "SubReport3"
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.idSitioSeleccionado"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport3.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport3.ReportSource = Me.IaObjetivoSitioAmenaza1
        Me.SubReport3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.600101470947266, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.62962931394577026, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport5
        '
        Me.SubReport5.KeepTogether = False
        Me.SubReport5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.1693122386932373, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport5.Name = "SubReport5"
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.idSitioSeleccionado"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport5.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport5.ReportSource = Me.IaAlcanceSitioAmenaza1
        Me.SubReport5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.600101470947266, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.62962973117828369, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport6
        '
        Me.SubReport6.KeepTogether = False
        Me.SubReport6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.9312171936035156, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport6.Name = "SubReport6"
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.idSitioSeleccionado"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport6.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport6.ReportSource = Me.IaResultadoSitioAmenazaA1
        Me.SubReport6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.60010051727295, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.62963050603866577, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport7
        '
        Me.SubReport7.KeepTogether = False
        Me.SubReport7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(4.6931219100952148, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport7.Name = "SubReport7"
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport7.Parameters.Add(New Telerik.Reporting.Parameter("IdSitioSeleccionado", "=Fields.idSitioSeleccionado"))
        Me.SubReport7.ReportSource = Me.SubReporteHallazgosPruebasCumplimiento1
        Me.SubReport7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.60010051727295, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.62962931394577026, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport8
        '
        Me.SubReport8.KeepTogether = False
        Me.SubReport8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(5.4550271034240723, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport8.Name = "SubReport8"
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdSitio", "=Fields.idSitioseleccionado"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport8.Parameters.Add(New Telerik.Reporting.Parameter("IdNivel", "=Parameters.NivelInforme"))
        Me.SubReport8.ReportSource = Me.IaResultadoSitioAmenazaC1
        Me.SubReport8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.60010051727295, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.62962931394577026, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idSitioSeleccionado")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        Me.GroupFooterSection1.Style.Visible = False
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        Me.GroupHeaderSection1.Style.Visible = False
        '
        'Groups
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        '
        'ReportItems
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(1.0R, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.PaperKind = Global.System.Drawing.Printing.PaperKind.Letter
        param_IdEmpresa.Name = "IdEmpresa"
        param_IdEmpresa.Type = Telerik.Reporting.ReportParameterType.[Integer]
        param_IdEstudio.Name = "IdEstudio"
        param_IdEstudio.Type = Telerik.Reporting.ReportParameterType.[Integer]
        param_IdSitioSeleccionado.Name = "IdSitioSeleccionado"
        param_IdEtapa.Name = "IdEtapa"
        param_NivelInforme.Name = "NivelInforme"
        param_IdEstudioArea.Name = "IdEstudioArea"
        Me.ReportParameters.Add(param_IdEmpresa)
        Me.ReportParameters.Add(param_IdEstudio)
        Me.ReportParameters.Add(param_IdSitioSeleccionado)
        Me.ReportParameters.Add(param_IdEtapa)
        Me.ReportParameters.Add(param_NivelInforme)
        Me.ReportParameters.Add(param_IdEstudioArea)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.253969192504883R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.PortadaInformeAuditoria1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablaContenido1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartaEntrega1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IaObjetivoSitioAmenaza1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IaAlcanceSitioAmenaza1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IaResultadoSitioAmenazaA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteHallazgosPruebasCumplimiento1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IaResultadoSitioAmenazaC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource empty lets Telerik raise NeedDataSource, which loads the site rows at
        ' render time.
        Me.DataSource = Nothing
    End Sub
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' Subreports read the report parameter and the site query reads the backing field, so
            ' both are set here. Setting the parameter directly leaves the query using the old
            ' field value.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    ''' <summary>
    ''' The name looked up here must match the ReportParameter name added in InitializeComponent.
    ''' </summary>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub
    ''' <summary>
    ''' Works like IdEtapa, but it sets the parameter declared with the Integer type.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    ''' <summary>
    ''' This value reaches the subreports only through the IdEmpresa parameter, because the site
    ''' query does not read _idEmpresa.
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
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' The parameter is named NivelInforme, while SubReports 1, 3, 4, 5, 6 and 8 receive it under
    ''' the name IdNivel.
    ''' </summary>
    Public Property NivelInforme() As String
        Get
            Return _NivelInforme
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _NivelInforme = value
        End Set
    End Property
    Protected Sub InicializarNivel(ByVal IdNivel As String)
        Me.ReportParameters("NivelInforme").Value = IdNivel
    End Sub
    ''' <summary>
    ''' The query receives this value as its site filter. The subreports instead read the site from
    ''' each returned row's idSitioSeleccionado field.
    ''' </summary>
    Public Property IdSitioSeleccionado() As String
        Get
            Return _idSitioSeleccionado
        End Get
        Set(ByVal value As String)
            InicializarSitio(value)
            _idSitioSeleccionado = value
        End Set
    End Property
    Protected Sub InicializarSitio(ByVal IdSitio As String)
        Me.ReportParameters("IdSitioSeleccionado").Value = IdSitio
    End Sub
    ''' <summary>
    ''' The site query does not read this value, and SubReports 2 and 4 are given a literal 0 for
    ''' IdEstudioArea.
    ''' </summary>
    Public Property IdEstudioArea() As String
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As String)
            InicializarArea(value)
            _idEstudioArea = value
        End Set
    End Property
    Protected Sub InicializarArea(ByVal IdEstudioArea As String)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
    Private Sub ReporteInformeAuditoria_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The data must go on the processing instance from sender, because the definition is
        ' already being rendered.
        Dim processingReport As Telerik.Reporting.Processing.Report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        ' A new data-access object is created on every render, so it keeps no state between
        ' renders.
        Dim logica As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria

        ' Reads the property backing fields, not ReportParameters, so unset fields are passed as 0
        ' or Nothing.
        Dim dataset As System.Data.DataSet = logica.ConsultarSitiosParaInforme(Me.IdEstudio, Me.IdEtapa, Me.IdSitioSeleccionado, "")
        ' The new table starts with no columns, and Merge adds the source table's schema along
        ' with its rows.
        Dim datatable As New DataTable("Table")

        ' Copies the first result table into a table named "Table", which must match DataMember
        ' below. A result with no tables throws here.
        datatable.Merge(dataset.Tables(0))

        ' Fields.idSitioSeleccionado in the subreport bindings and in Group1 resolves against this
        ' table's columns. The query result must therefore contain a column with that name.
        processingReport.DataMember = "Table"
        processingReport.DataSource = datatable

    End Sub
End Class
