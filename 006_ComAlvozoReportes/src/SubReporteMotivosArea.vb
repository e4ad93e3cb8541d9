Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

''' <summary>
''' A Telerik sub-report that lists, for one study and area, each reason with its count (Veces) and
''' its percentage share, under a summary title and column headings, with a totals footer. Callers
''' set IdEstudio, IdEmpresa and IdEtapa, and each setter writes the report parameter of the same
''' name. IdEstudioArea has no property here, so it must be set through ReportParameters directly.
''' At render time the NeedDataSource handler reads those parameters, queries the counts, adds the
''' percentages, binds a copy to the processing report, and either fills and shows the headings or
''' hides every section. The shared functions return localized resource text, and designer
''' expressions such as "=Totales()" and "=Id()" call them.
''' </summary>
Public Class SubReporteMotivosArea
    Inherits Telerik.Reporting.Report


#Region "Atributos"

    ''' <summary>
    ''' InitializeComponent must run before any property setter can be used, because it adds the
    ''' five report parameters that the Inicializar methods look up by name.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '
        'Required for telerik Reporting designer support
        '
        InitializeComponent()
        ' Telerik raises NeedDataSource only while DataSource is Nothing, so this keeps the
        ' NeedDataSource handler in charge of loading data.
        DataSource = Nothing

    End Sub

    ''' <summary>
    ''' These fields mirror the report parameters. The NeedDataSource handler reads the parameters,
    ''' not these fields.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Private _idEtapa As String

#End Region

#Region "Propiedades"

    Public Overloads Property IdEstudio() As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(value As Integer)
            ' The report parameter is set before the field, so if the parameter lookup throws, the
            ' field keeps its old value.
            Me.InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    ''' <summary>
    ''' The name "IdEstudio" must match a parameter added in InitializeComponent.
    ''' </summary>
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        With Me.ReportParameters
            Me.ReportParameters("IdEstudio").Value = IdEstudio
        End With
    End Sub

    ''' <summary>
    ''' Works the same way as IdEstudio: the parameter is written first, then the field.
    ''' </summary>
    Public Overloads Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(value As Integer)
            Me.InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        With Me.ReportParameters
            Me.ReportParameters("IdEmpresa").Value = IdEmpresa
        End With
    End Sub

    ''' <summary>
    ''' Kept as text because ReporteMotivos and Motivo compare it with the literal stage code
    ''' "040406".
    ''' </summary>
    Public Overloads Property IdEtapa() As String
        Get
            Return Me._idEtapa
        End Get
        Set(value As String)
            Me.InicializarEtapa(value)
            Me._idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        With Me.ReportParameters
            Me.ReportParameters("IdEtapa").Value = IdEtapa
        End With
    End Sub

#End Region

#Region "Valores de subtitulos"

    ''' <summary>
    ''' Returns the name from the study's first row; a study with no rows makes this throw.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Integer)
        Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio
        Dim sgr As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        ' The service is fetched from the locator on every call and is not cached between calls.
        sgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = sgr.CargarEstudio(idEstudio)
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Loads the whole study again only to read the company name from its first row.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Integer)
        ' A missing study leaves TblEstudio empty, and the index below then throws.
        Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio
        Dim sgr As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        sgr = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = sgr.CargarEstudio(idEstudio)
        Return dsEstudio.TblEstudio(0).nombreEmpresa
    End Function

#End Region

#Region "Valores de cabeceras"

    ''' <summary>
    ''' Each header function returns a string from the Idioma resources, so the text follows the
    ''' culture those resources resolve to.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function
    Public Shared Function CifraCritica() As String
        Return My.Resources.Idioma.CifrCritica
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function Veces() As String
        Return My.Resources.Idioma.CantidadVeces
    End Function
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.PorcentajeMotivos
    End Function
    Public Shared Function ReporteMotivos(ByVal Etapa As String) As String
        ' Stage "040406" gets the compliance-test heading; any other stage, including Nothing,
        ' gets the non-conformity heading.
        If Etapa = "040406" Then
            Return My.Resources.Idioma.ReporteMotivosPruebasCumplimiento
        End If
        Return My.Resources.Idioma.ListaNoConformidad
    End Function
    Public Shared Function Resumen() As String
        Return My.Resources.Idioma.ReporteMatrizAreaMotivo
    End Function

#End Region

#Region "enumeraciones y valores del grupo"

    ''' <summary>
    ''' Used by TextBox6's "=Id()" expression. Totales backs TextBox3's "=Totales()".
    ''' </summary>
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Totales() As String
        Return My.Resources.Idioma.Totales
    End Function
    Public Shared Function Motivo(ByVal Etapa As String) As String
        ' Same stage rule as ReporteMotivos, so the column title matches the report title.
        If Etapa = "040406" Then
            Return My.Resources.Idioma.MotivoIncumplimiento
        End If
        Return My.Resources.Idioma.NoConformidad
    End Function
    Public Shared Function NoInformacion() As String
        Return My.Resources.Idioma.NoInformacion
    End Function

    ''' <summary>
    ''' Runs only because the constructor leaves DataSource empty. Fills this render's data from the
    ''' study and area and hides every heading and section when there are no rows, so the sub-report
    ''' takes no space.
    ''' </summary>
    Protected Sub SubreporteMotivosArea_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The data is bound to the processing instance, not to this definition, so each render
        ' gets its own table.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String
        Dim IdEtapa As String
        Dim IdArea As String

        ' Parameter values are read as text; IdEstudio must convert to an integer for the query
        ' below.
        IdEstudio = processingReport.Parameters("IdEstudio").ToString()
        IdEtapa = processingReport.Parameters("IdEtapa").ToString()
        ' IdArea is passed to the query as text without conversion. Only IdEstudio is converted to
        ' an integer.
        IdArea = processingReport.Parameters("IdEstudioArea").ToString()
        Dim audIocnc As New Com.Alvozo.AccesoDatosImpl.audEtapaSiete.audDaoCuestionario()
        Dim motivos As DataSet
        ' IdEtapa is not part of the query. It only selects the heading text further down.
        motivos = audIocnc.CantidadMotivos(CInt(IdEstudio), "", IdArea, "")
        ' With no rows, every heading, detail and group section is hidden so nothing is printed.
        If (motivos.Tables(0).Rows.Count > 0) Then
            Dim suma As Integer = 0
            Dim porcentajeT As Integer = 0
            ' Totals the Veces column once, before the loop, so every percentage uses the same
            ' divisor.
            suma = suma + CInt(motivos.Tables(0).Compute("sum(Veces)", "").ToString())
            For Each r As DataRow In motivos.Tables(0).Rows
                ' Each row's share of the total, rounded to two decimals, e.g. Veces 3 of a total
                ' 8 gives 37.5. The value is formatted and parsed back in the current culture.
                r("porcentaje") = CDec(Format(r("Veces") * 100 / suma, "#,##0.00"))
            Next
            ' Copies the rows, including the new porcentaje values, into a table named "Table";
            ' DataMember must use that same name.
            Dim table = New DataTable("Table")
            table.Merge(motivos.Tables(0))
            processingReport.DataMember = "Table"
            processingReport.DataSource = table
            ' Heading texts are set only when there is data, since the whole block is hidden
            ' otherwise.
            TxtTituloMotivo.Value = SubReporteMotivosArea.Motivo(IdEtapa)
            TxtNumeroVeces.Value = SubReporteMotivosArea.Veces()
            TxtTitPorcentaje.Value = SubReporteMotivosArea.Porcentaje()
            TxtNumeral.Value = "C"
            TxTitReSumen.Value = SubReporteMotivosArea.Resumen()
            ' Items are switched on one by one as well as their sections. TextBox2, TextBox5 and
            ' TextBox22 are not in this list, so they show or hide only with their sections.
            TxtNumeroVeces.Visible = True
            TxtNumeral.Visible = True
            TxtTitPorcentaje.Visible = True
            TextBox3.Visible = True
            TextBox4.Visible = True
            TxTitReSumen.Visible = True
            TextBox6.Visible = True
            TextBox7.Visible = True
            TextBox8.Visible = True
            TxtTituloMotivo.Visible = True
            DetailSection1.Visible = True
            GroupFooterSection1.Visible = True
            GroupHeaderSection1.Visible = True
            GroupHeaderSection2.Visible = True
        Else
            ' Visibility is set on the definition objects and persists for the next render. Both
            ' branches must therefore list the same fourteen items, so that a render with rows
            ' turns back on everything a render without rows turned off.
            TxtNumeroVeces.Visible = False
            TxtNumeral.Visible = False
            TxtTitPorcentaje.Visible = False
            TextBox3.Visible = False
            TextBox4.Visible = False
            TxTitReSumen.Visible = False
            TextBox6.Visible = False
            TextBox7.Visible = False
            TextBox8.Visible = False
            TxtTituloMotivo.Visible = False
            DetailSection1.Visible = False
            GroupFooterSection1.Visible = False
            GroupHeaderSection1.Visible = False
            GroupHeaderSection2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' True when the stage and study have at least one reason row.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEtapa As String, ByVal IdEstudio As Integer)
        Dim daoIocnc As New audDaoMotivosIncumplimiento()
        ' Filters by stage and study, while the NeedDataSource handler queries by study and area.
        ' The two checks are not the same test.
        Dim datos As DataSet = daoIocnc.ConsultarMotivosdeIncumplimientoporEtapayEstudio(IdEtapa, IdEstudio, "")
        Dim Existe As Boolean
        If (datos.Tables(0).Rows.Count > 0) Then
            Existe = True
        Else
            Existe = False
        End If
        Return Existe
    End Function

    ''' <summary>
    ''' Like the header functions, these return resource strings for labels outside this
    ''' sub-report's own layout.
    ''' </summary>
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
    ''' Builds the licence text from the first row returned by LicenciaAdquirida; that result must
    ''' hold at least one row.
    ''' </summary>
    Public Shared Function Licencia() As String
        'obtener nombre de la empresa
        Dim config As IConfiguracionEmpresa
        ' A company with no licence row leaves the table empty, and Rows(0) below then throws.
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa = New DaoEmpresa
        Dim ds As System.Data.DataSet
        ds = empresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")
    End Function
    Private Sub InitializeComponent()
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter4 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Dim ReportParameter5 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter
        Me.DetailSection1 = New Telerik.Reporting.DetailSection
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection
        Me.Group1 = New Telerik.Reporting.Group
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection
        Me.TextBox3 = New Telerik.Reporting.TextBox
        Me.TextBox4 = New Telerik.Reporting.TextBox
        Me.TextBox22 = New Telerik.Reporting.TextBox
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection
        Me.Group2 = New Telerik.Reporting.Group
        Me.GroupFooterSection2 = New Telerik.Reporting.GroupFooterSection
        Me.GroupHeaderSection2 = New Telerik.Reporting.GroupHeaderSection
        Me.TxTitReSumen = New Telerik.Reporting.TextBox
        Me.TxtNumeral = New Telerik.Reporting.TextBox
        Me.TextBox2 = New Telerik.Reporting.TextBox
        Me.TextBox5 = New Telerik.Reporting.TextBox
        Me.TextBox8 = New Telerik.Reporting.TextBox
        Me.TextBox7 = New Telerik.Reporting.TextBox
        Me.TxtNumeroVeces = New Telerik.Reporting.TextBox
        Me.TxtTitPorcentaje = New Telerik.Reporting.TextBox
        Me.TxtTituloMotivo = New Telerik.Reporting.TextBox
        Me.TextBox6 = New Telerik.Reporting.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.92771381139755249, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox2, Me.TextBox5, Me.TextBox8, Me.TextBox7})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.6722865104675293, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox3, Me.TextBox4, Me.TextBox22})
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.69632881879806519, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(3.9418537198798731E-05, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.191457986831665, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.20000012218952179, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox3.Style.Font.Bold = True
        Me.TextBox3.Value = "=Totales()"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.9768745899200439, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(3.9418537198798731E-05, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.2495440244674683, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.20000012218952179, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox4.Value = "=Sum(Fields.Veces)"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(5.3156247138977051, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.0721210241317749, Telerik.Reporting.Drawing.UnitType.Inch), New Telerik.Reporting.Drawing.Unit(0.20000012218952179, Telerik.Reporting.Drawing.UnitType.Inch))
        Me.TextBox22.Value = "=100"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(0.90000015497207642, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TxtNumeroVeces, Me.TxtTitPorcentaje, Me.TxtTituloMotivo, Me.TextBox6})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'Group2
        '
        Me.Group2.GroupFooter = Me.GroupFooterSection2
        Me.Group2.GroupHeader = Me.GroupHeaderSection2
        '
        'GroupFooterSection2
        '
        Me.GroupFooterSection2.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection2.Name = "GroupFooterSection2"
        '
        'GroupHeaderSection2
        '
        Me.GroupHeaderSection2.Height = New Telerik.Reporting.Drawing.Unit(0.89999991655349731, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection2.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TxTitReSumen, Me.TxtNumeral})
        Me.GroupHeaderSection2.Name = "GroupHeaderSection2"
        '
        'TxTitReSumen
        '
        Me.TxTitReSumen.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.1000000238418579, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxTitReSumen.Name = "TxTitReSumen"
        Me.TxTitReSumen.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.167724609375, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxTitReSumen.Style.Font.Bold = True
        '
        'TxtNumeral
        '
        Me.TxtNumeral.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.2049618661403656, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeral.Name = "TxtNumeral"
        Me.TxtNumeral.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.71058124303817749, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.54126983880996704, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeral.Style.Font.Bold = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.989418029785156, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.1000003814697266, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Value = "=Fields.Porcentaje"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.476190567016602, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.410053014755249, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Value = "=Fields.Veces"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.3968254029750824, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.4000002145767212, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox8.Value = "=Fields.idMotivoIoNC"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.9841270446777344, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.3000001907348633, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox7.Value = "=Fields.Motivo"
        '
        'TxtNumeroVeces
        '
        Me.TxtNumeroVeces.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(10.476190567016602, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeroVeces.Name = "TxtNumeroVeces"
        Me.TxtNumeroVeces.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(2.3998012542724609, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtNumeroVeces.Style.Font.Bold = True
        Me.TxtNumeroVeces.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        '
        'TxtTitPorcentaje
        '
        Me.TxtTitPorcentaje.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.989418029785156, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTitPorcentaje.Name = "TxtTitPorcentaje"
        Me.TxtTitPorcentaje.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.1000003814697266, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTitPorcentaje.Style.Font.Bold = True
        Me.TxtTitPorcentaje.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        '
        'TxtTituloMotivo
        '
        Me.TxtTituloMotivo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(1.9841270446777344, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTituloMotivo.Name = "TxtTituloMotivo"
        Me.TxtTituloMotivo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.3033056259155273, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TxtTituloMotivo.Style.Font.Bold = True
        Me.TxtTituloMotivo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        '
        'TextBox6
        '
        Me.TextBox6.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.37037038803100586, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.1587301641702652, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(1.3966948986053467, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.59999984502792358, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox6.Style.Font.Bold = True
        Me.TextBox6.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox6.Value = "=Id()"
        '
        'SubReporteMotivosArea
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group2, Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection2, Me.GroupFooterSection2, Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1, Me.ReportFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        ReportParameter1.Name = "IdEmpresa"
        ReportParameter1.Type = Telerik.Reporting.ReportParameterType.Integer
        ReportParameter2.Name = "IdEstudio"
        ReportParameter3.Name = "IdEtapa"
        ReportParameter4.Name = "IdSitio"
        ReportParameter5.Name = "IdEstudioArea"
        Me.ReportParameters.Add(ReportParameter1)
        Me.ReportParameters.Add(ReportParameter2)
        Me.ReportParameters.Add(ReportParameter3)
        Me.ReportParameters.Add(ReportParameter4)
        Me.ReportParameters.Add(ReportParameter5)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.507936477661133, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' The handler toggles these same definition objects, so renaming a section or text box here
    ''' also requires changing both visibility lists.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
    ''' <summary>
    ''' Group1 holds the column headings and the totals footer. It has no grouping expression, so it
    ''' spans all rows once, nested inside Group2, which is added first to Groups.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox4 totals Veces again in the report expression, which gives the same figure as suma in
    ''' the handler.
    ''' </summary>
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' TextBox22 always prints 100, but each row's percentage is rounded on its own, so the column
    ''' may not add up exactly. For example, three rows of 1 each give 33.33 three times, which
    ''' totals 99.99.
    ''' </summary>
    Friend WithEvents TextBox22 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Group2 wraps Group1. It carries the summary title and numeral, which print once above the
    ''' column headings.
    ''' </summary>
    Friend WithEvents Group2 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection2 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection2 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TxTitReSumen As Telerik.Reporting.TextBox
    Friend WithEvents TxtNumeral As Telerik.Reporting.TextBox
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Designer heading boxes with no fixed value. Their text is assigned only in the
    ''' NeedDataSource branch that has rows.
    ''' </summary>
    Friend WithEvents TxtNumeroVeces As Telerik.Reporting.TextBox
    Friend WithEvents TxtTitPorcentaje As Telerik.Reporting.TextBox
    Friend WithEvents TxtTituloMotivo As Telerik.Reporting.TextBox
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox


#End Region

End Class
