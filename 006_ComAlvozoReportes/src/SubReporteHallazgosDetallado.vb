Imports System.ComponentModel
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' This sub-report lists audit findings for one study and stage. It takes IdEmpresa, IdEstudio and
''' IdEtapa as parameters.
''' </summary>
Public Class SubReporteHallazgosDetallado
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Holds one finding per row on two bands: at 0.3 cm the id, detail, impact description and
    ''' recommendations, then at 1.1 cm bold captions for causes and criticality, with their values
    ''' below at 1.8 cm. The 3 cm height leaves room for the 2.1 cm tall recommendations box.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    ''' <summary>
    ''' The recommendations box is 2.1 cm tall because it receives the multi-line list built in
    ''' Hallazgos_NeedDataSource.
    ''' </summary>
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Id caption. It sits in the group header so its column lines up with the idHallazgo value
    ''' below it at x 0.40 cm.
    ''' </summary>
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Rows are grouped by idEscenario. The header shows the scenario name and the column captions
    ''' once per group.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    ''' <summary>
    ''' Has no items. Its 0.13 cm height only adds a gap after each scenario group.
    ''' </summary>
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    ''' <summary>
    ''' The column captions sit at 0.9 cm, at the same x positions as the detail boxes: 0.40, 1.8,
    ''' 9.3 and 15.5 cm. For example, the detail column runs from 1.8 to 9.2 cm and impact starts at
    ''' 9.3, so moving a detail box means moving its caption too.
    ''' </summary>
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox12 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox11 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox14 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox20 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox9 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox21 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox23 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox24 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The stage id is the only text id. It matches the IdEtapa parameter, which is the one
    ''' registered without an Integer type.
    ''' </summary>
    Private _idEtapa As String
    Private _idHallazgo As Integer
    Private _idEstudio As Integer
    Private _idEmpresa As Integer

    Private Sub InitializeComponent()
        Dim ReportParameter25 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter26 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter27 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter28 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.TextBox7 = New Telerik.Reporting.TextBox()
        Me.TextBox11 = New Telerik.Reporting.TextBox()
        Me.TextBox14 = New Telerik.Reporting.TextBox()
        Me.TextBox20 = New Telerik.Reporting.TextBox()
        Me.TextBox21 = New Telerik.Reporting.TextBox()
        Me.TextBox22 = New Telerik.Reporting.TextBox()
        Me.TextBox23 = New Telerik.Reporting.TextBox()
        Me.TextBox24 = New Telerik.Reporting.TextBox()
        Me.TextBox6 = New Telerik.Reporting.TextBox()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        Me.TextBox12 = New Telerik.Reporting.TextBox()
        Me.TextBox8 = New Telerik.Reporting.TextBox()
        Me.TextBox9 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(3.0, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox7, Me.TextBox11, Me.TextBox14, Me.TextBox20, Me.TextBox21, Me.TextBox22, Me.TextBox23, Me.TextBox24})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.500000953674316, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2999999225139618, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.7999982833862305, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.09999942779541, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Value = "=Fields.recomendaciones"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.30000114440918, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2999999225139618, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.899999141693115, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox11.Value = "=Fields.DescripcionImpacto"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.8000000715255737, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2999999225139618, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.399999141693115, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox14.Value = "=Fields.detalleHallazgo"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40330514311790466, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.2999999225139618, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2966951131820679, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox20.Value = "=Fields.idHallazgo"
        '
        'TextBox21
        '
        Me.TextBox21.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.7999998331069946, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.799999475479126, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.399999141693115, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox21.Value = "=Fields.causas"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.300000190734863, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.799999475479126, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.899999618530273, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox22.Value = "=CriticidadHallazgo(Fields.idImpacto)"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.8000000715255737, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0999996662139893, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.399999141693115, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox23.Style.Font.Bold = True
        Me.TextBox23.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox23.Value = "=CausasHallazgos()"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.30000114440918, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.0999996662139893, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.899999141693115, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox24.Style.Font.Bold = True
        Me.TextBox24.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox24.Value = "=Criticidad()"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40330514311790466, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9001999497413635, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2966951131820679, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox6.Value = "=id()"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idEscenario")})
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(1.6002005338668823, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox5, Me.TextBox12, Me.TextBox6, Me.TextBox8, Me.TextBox9, Me.TextBox10})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29100528359413147, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.18518519401550293, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.096494674682617, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Style.Color = System.Drawing.Color.Red
        Me.TextBox5.Style.Font.Bold = True
        Me.TextBox5.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox5.Value = "=Escenario()"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.6000001430511475, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.18518519401550293, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.796295166015625, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox12.Value = "=NombreEscenario(Fields.IdEscenario)"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.8000000715255737, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9001999497413635, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(7.399999141693115, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.Font.Bold = True
        Me.TextBox8.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox8.Value = "=Hallazgos()"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(9.300000190734863, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9001999497413635, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.899999618530273, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox9.Style.Font.Bold = True
        Me.TextBox9.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox9.Value = "=Impacto()"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(15.500000953674316, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.9001999497413635, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.799998760223389, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Style.Font.Bold = True
        Me.TextBox10.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.TextBox10.Value = "=recomendaciones()"
        '
        'SubReporteHallazgosDetallado
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.539682626724243, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter25.Name = "IdEmpresa"
        ReportParameter25.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter26.Name = "IdEstudio"
        ReportParameter26.Type = Telerik.Reporting.ReportParameterType.[Integer]
        ReportParameter27.Name = "IdEtapa"
        ReportParameter28.Name = "IdHallazgo"
        ReportParameter28.Type = Telerik.Reporting.ReportParameterType.[Integer]
        Me.ReportParameters.Add(ReportParameter25)
        Me.ReportParameters.Add(ReportParameter26)
        Me.ReportParameters.Add(ReportParameter27)
        Me.ReportParameters.Add(ReportParameter28)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(20.600000381469727, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource at render time, which loads the
        ' findings.
        Me.DataSource = Nothing
    End Sub


    ''' <summary>
    ''' The getter returns the cached field, so a value written straight into
    ''' ReportParameters("IdEtapa") is not reflected here.
    ''' </summary>
    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' The report parameter is updated before the field, because the data query reads the
            ' parameter, not the field.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property


    ''' <summary>
    ''' The index name must match the parameter name registered in InitializeComponent.
    ''' </summary>
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Follows the same pattern as IdEtapa: the setter writes the IdHallazgo report parameter
    ''' first, then caches the value.
    ''' </summary>
    Public Property IdHallazgo() As Integer
        Get
            Return _idHallazgo
        End Get
        Set(ByVal value As Integer)
            InicializarHallazgo(value)
            _idHallazgo = value
        End Set
    End Property


    Protected Sub InicializarHallazgo(ByVal IdHallazgo As Integer)
        Me.ReportParameters("IdHallazgo").Value = IdHallazgo
    End Sub

    ''' <summary>
    ''' Follows the same pattern: the IdEstudio parameter is set first, and Hallazgos_NeedDataSource
    ''' later reads it and converts it with CInt.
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
    ''' Follows the same pattern for IdEmpresa: the parameter is set first, then the cached field.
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
    ''' Resolves the stage-one risk service through the service locator on every call, with no
    ''' caching. The return type is undeclared, so callers receive Object.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As LogicaNegocio.DsEstudio
        ds = servicio.CargarEstudio(idEstudio)
        ' Uses the first study row only. An empty result throws.
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    ''' <summary>
    ''' Despite its name, it takes a study id and reads the company name from that study's first
    ''' row. An empty result throws, as in obtenerNombreEstudio.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As LogicaNegocio.DsEstudio
        ds = servicio.CargarEstudio(idEstudio)
        Return ds.TblEstudio(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' The caption functions from here on return strings from the Idioma resource class, so the
    ''' printed text comes from the localized resources rather than from the layout.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.pagina
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    ''' <summary>
    ''' These caption functions are bound by name from text box expressions such as "=Hallazgos()".
    ''' Renaming one breaks the layout expression.
    ''' </summary>
    Public Shared Function Hallazgos() As String
        Return My.Resources.Idioma.hallazgos
    End Function

    Public Shared Function Impacto() As String
        Return My.Resources.Idioma.Impacto
    End Function

    ''' <summary>
    ''' Bound by TextBox10's recomendaciones() expression in the group header.
    ''' </summary>
    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones
    End Function
    ''' <summary>
    ''' Caption above the criticality value, bound by TextBox24.
    ''' </summary>
    Public Shared Function Criticidad() As String
        Return My.Resources.Idioma.Criticidad
    End Function

    ''' <summary>
    ''' Red scenario label in the group header, bound by TextBox5.
    ''' </summary>
    Public Shared Function escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    ''' <summary>
    ''' Caption above the causes value, bound by TextBox23.
    ''' </summary>
    Public Shared Function CausasHallazgos() As String
        Return My.Resources.Idioma.CausasHallazgo
    End Function

    ''' <summary>
    ''' Returns the ReporteHallazgosResumido resource.
    ''' </summary>
    Public Shared Function ReporteHallazgosdeAuditoria() As String
        Return My.Resources.Idioma.ReporteHallazgosResumido
    End Function

    ''' <summary>
    ''' Caption for the id column, bound by TextBox6.
    ''' </summary>
    Public Shared Function id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.noinformacion
    End Function

    ''' <summary>
    ''' Called from the detail expression with Fields.idImpacto. The id is sent as text, and only
    ''' the first row's description is shown. An empty result throws.
    ''' </summary>
    Public Shared Function CriticidadHallazgo(idPrioridad As Integer)
        ' A new DAO and query are made for every detail row, so a stage with 50 findings runs 50
        ' priority lookups.
        Dim e As New AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim ds As DataSet = e.ConsultarPrioridadCalificacionImpacto(CStr(idPrioridad))
        Return ds.Tables(0).Rows(0).Item("descripcion")

    End Function

    ''' <summary>
    ''' Evaluated once per scenario group header.
    ''' </summary>
    Public Shared Function NombreEscenario(idEscenario As Integer)
        ' Also creates its own DAO and runs its own query on each call.
        Dim e As New AccesoDatosImpl.ConfiguracionElementoSGR.DaoEscenario
        Dim ds As LogicaNegocio.DsEscenario = e.ConsultarEscenarioPoridEscenario(idEscenario)
        ' Only the first scenario row's descripcionlista is used. An empty result throws.
        Return ds.TblEscenario(0).descripcionlista

    End Function

    ''' <summary>
    ''' The data is bound to the processing instance passed as sender, not to Me, so the
    ''' definition's DataSource stays Nothing and the event fires again on every render.
    ''' </summary>
    Protected Sub Hallazgos_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles Me.NeedDataSource
        ' DirectCast throws if the sender is not a Processing.Report.
        Dim processingReport As Processing.Report = DirectCast(sender, Processing.Report)
        Dim HallazgosDao As New AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim audDaoRecomendacionesHallazgos As New AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        ' Reads the processing report's parameters, so values pushed through the Id properties
        ' arrive here as text. The study must convert to an integer.
        Dim etapa As String = processingReport.Parameters("IdEtapa").ToString()
        ' CInt in the query call below throws if this text is not a whole number.
        Dim estudio As String = processingReport.Parameters("IdEstudio").ToString()
        ' Only the stage and study narrow this query. The other text filters are passed empty and
        ' the last argument is fixed to "SI".
        Dim dsHallazgos As DataSet = HallazgosDao.ConsultarDatosHallazgos(etapa, CInt(estudio), "", "", "", "", "", "SI")
        ' Rows are changed in place, so the query result must include a writable recomendaciones
        ' column. The merged table below carries these edited values.
        For Each hallazgo As DataRow In dsHallazgos.Tables(0).Rows
            ' Recommendations are fetched with one query per finding. The finding id is passed as
            ' text and the second filter is empty.
            Dim dsrecomendacioneshallazgos As DataSet = audDaoRecomendacionesHallazgos.ConsultarrecomendacionesHallazgos(CStr(hallazgo.Item("idHallazgo")), "")
            Dim i As New Integer
            ' Numbering restarts at 1 for every finding.
            i = 1
            For Each detallerecomendacion As DataRow In dsrecomendacioneshallazgos.Tables(0).Rows
                ' Each recommendation goes on its own line as "n) detalle", after whatever the row
                ' already holds. For example, an empty value with details "A" and "B" becomes a
                ' newline, "1) A", a newline and "2) B", so the list starts on its second line.
                hallazgo.Item("recomendaciones") = hallazgo.Item("recomendaciones") & vbNewLine & i & ") " & detallerecomendacion.Item("detalle")
                ' The counter advances once per recommendation, so three details are numbered 1),
                ' 2) and 3).
                i = i + 1
            Next
        Next
        ' The rows are merged into a new table named "Table" because DataMember below must match
        ' that name.
        Dim table As New DataTable("Table")
        ' Merge copies the schema and the edited rows from the query result into the new table.
        table.Merge(dsHallazgos.Tables(0))
        ' The processing report reads its rows from the member named here, which is the table
        ' created above.
        processingReport.DataMember = "Table"
        processingReport.DataSource = table
    End Sub

    ''' <summary>
    ''' Caption for the module label. ModuloDato supplies the audit-module text.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    ''' <summary>
    ''' Caption for the report date.
    ''' </summary>
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' The caption is the localized licence label followed by a space and the first row's company
    ''' name.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As LogicaNegocio.Configuracion.IConfiguracionEmpresa
        servicio = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        ' The licence row is read through DaoEmpresa. An empty result throws on Rows(0).
        Dim dao As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        ds = dao.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
