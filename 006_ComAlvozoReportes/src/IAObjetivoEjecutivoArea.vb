Imports LogicaNegocio = Com.Alvozo.LogicaNegocio
Imports AccesoDatosImpl = Com.Alvozo.AccesoDatosImpl
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Report header for an audit test objective: a heading chosen from the stage and the objective
''' text, with the study's audited areas and sites as the data.
''' </summary>
Public Class IAObjetivoEjecutivoArea
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Of the three sections, only the report header is set visible; the detail and page footer
    ''' sections are hidden, so the area and site rows bound in NeedDataSource print no detail rows
    ''' here.
    ''' </summary>
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    ''' <summary>
    ''' TextBox4 shows the fixed number "1.", TextBox1 the heading from Objetivo, and TextBox10 the
    ''' text from TextoObjetivo; both expressions are evaluated when the report runs, from the
    ''' values in ReportParameters.
    ''' </summary>
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox

    ''' <summary>
    ''' Each field mirrors the value its property setter wrote into ReportParameters; the getters
    ''' return the field, so a parameter changed directly in ReportParameters is not reflected by
    ''' the getter.
    ''' </summary>
    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    Private _idEstudioArea As Integer
    ''' <summary>
    ''' IdEtapa and IdNivel are strings, and their report parameters are declared without a Type,
    ''' unlike the integer ids.
    ''' </summary>
    Private _idEtapa As String
    Private _idSitio As Integer
    Private _idNivel As String

    Private Sub InitializeComponent()
        Dim IdEmpresa As New Telerik.Reporting.ReportParameter()
        Dim IdEstudio As New Telerik.Reporting.ReportParameter()
        Dim IdEtapa As New Telerik.Reporting.ReportParameter()
        Dim IdEstudioArea As New Telerik.Reporting.ReportParameter()
        Dim IdSitio As New Telerik.Reporting.ReportParameter()
        Dim IdNivel As New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.PageFooterSection1 = New Telerik.Reporting.PageFooterSection()
        Me.ReportHeaderSection1 = New Telerik.Reporting.ReportHeaderSection()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox10 = New Telerik.Reporting.TextBox()
        Me.TextBox1 = New Telerik.Reporting.TextBox()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(0.507936418056488, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Name = "DetailSection1"
        Me.DetailSection1.Style.Visible = False
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.19999997317790985, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.Solid
        Me.PageFooterSection1.Style.Visible = False
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(2.285714626312256, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox4, Me.TextBox10, Me.TextBox1})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.ReportHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.Solid
        Me.ReportHeaderSection1.Style.Visible = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.21164020895957947, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(0.7617048621177673, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(14.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox4.Value = "1."
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.21164020895957947, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.2592594623565674, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.043914794921875, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Style.Font.Bold = False
        Me.TextBox10.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(10.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox10.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox10.StyleName = "PageInfo"
        Me.TextBox10.Value = "=TextoObjetivo(Parameters.IdEtapa, Parameters.IdEmpresa, Parameters.IdEstudio)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.9788359999656677, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.25396841764450073, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(15.282012939453125, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.6000000238418579, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(14.0, Telerik.Reporting.Drawing.UnitType.Point)
        Me.TextBox1.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Left
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=Objetivo(Parameters.IdEtapa)"
        '
        'IAObjetivoEjecutivoArea
        '
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(1.0, Telerik.Reporting.Drawing.UnitType.Inch)
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Letter
        IdEmpresa.Name = "IdEmpresa"
        IdEmpresa.Type = Telerik.Reporting.ReportParameterType.[Integer]
        IdEstudio.Name = "IdEstudio"
        IdEstudio.Type = Telerik.Reporting.ReportParameterType.[Integer]
        IdEtapa.Name = "IdEtapa"
        IdEstudioArea.Name = "IdEstudioArea"
        IdEstudioArea.Type = Telerik.Reporting.ReportParameterType.[Integer]
        IdSitio.Name = "IdSitio"
        IdSitio.Type = Telerik.Reporting.ReportParameterType.[Integer]
        IdNivel.Name = "IdNivel"
        Me.ReportParameters.Add(IdEmpresa)
        Me.ReportParameters.Add(IdEstudio)
        Me.ReportParameters.Add(IdEtapa)
        Me.ReportParameters.Add(IdEstudioArea)
        Me.ReportParameters.Add(IdSitio)
        Me.ReportParameters.Add(IdNivel)
        Me.Style.BackgroundColor = System.Drawing.Color.White
        Me.Width = New Telerik.Reporting.Drawing.Unit(16.507936477661133, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' The report parameters must exist before any property setter runs, because each setter writes
    ''' into ReportParameters.
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get

        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so the report expressions see the
            ' new value, and the field stays unchanged if that write throws.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the same order as IdEmpresa: the report parameter is written first, and then the field.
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

    Public Property IdEstudioArea() As Integer
        Get
            Return _idEstudioArea
        End Get
        Set(ByVal value As Integer)
            InicializarEstudioArea(value)
            _idEstudioArea = value
        End Set
    End Property

    ''' <summary>
    ''' IdEtapa drives both header boxes: Objetivo uses it to choose the heading, and TextoObjetivo
    ''' passes it to the engagement letter query.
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
    Public Property IdSitio() As Integer
        Get
            Return _idSitio
        End Get
        Set(ByVal value As Integer)
            InicializarSitio(value)
            _idSitio = value
        End Set
    End Property
    Public Property IdNivel() As String
        Get
            Return _idNivel
        End Get
        Set(ByVal value As String)
            InicializarNivel(value)
            _idNivel = value
        End Set
    End Property

    ''' <summary>
    ''' Each Inicializar method writes one parameter by name, so the string must match the Name
    ''' given in InitializeComponent exactly.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Protected Sub InicializarEstudioArea(ByVal IdEstudioArea As Integer)
        ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    Protected Sub InicializarSitio(ByVal idSitio As Integer)
        ReportParameters("IdSitio").Value = idSitio
    End Sub

    Protected Sub InicializarNivel(ByVal IdNivel As String)
        ReportParameters("IdNivel").Value = IdNivel
    End Sub

    ''' <summary>
    ''' Only the first row is read, so an IdEmpresa with no stored company makes the indexer throw.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' The function has no As clause, so it returns the company name typed as Object.
        Dim configuracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As LogicaNegocio.DsEmpresa
        ds = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function
    ''' <summary>
    ''' These shared label functions read the Idioma resources through My.Resources, so the text
    ''' follows the current UI culture.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim dsEstudio As LogicaNegocio.DsEstudio
        Dim configuracionEstudio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        dsEstudio = configuracionEstudio.CargarEstudio(IdEstudio)
        ' Only the first row is read, so an unknown IdEstudio makes the indexer throw.
        Return dsEstudio.TblEstudio(0).nombreEstudio
    End Function
    ''' <summary>
    ''' Only the exact stage id "040406" gets the compliance heading; any other value, Nothing
    ''' included, gets the substantive one.
    ''' </summary>
    Public Shared Function Objetivo(ByVal IdEtapa As String) As String
        ' The comparison is exact and uses no trimming, so "040406" gets the compliance heading,
        ' while "040406 " or "40406" gets the substantive one.
        If (IdEtapa = "040406") Then
            Return My.Resources.Idioma.ObjetivoPruebaCumplimiento
        Else
            Return My.Resources.Idioma.ObjetivoPruebaSustantiva
        End If

    End Function
    ''' <summary>
    ''' Only the first row of the engagement letter query is read. When there is no row, or its
    ''' objetivoEvaluacionCI is DBNull, the default substantive text is used, so the header is never
    ''' left without text.
    ''' </summary>
    Public Shared Function TextoObjetivo(ByVal Etapa As String, ByVal Empresa As Integer, ByVal Estudio As Integer) As String
        Dim daoCartEntre As New AccesoDatosImpl.audEjecutarAuditoria.audDaoCartaAuditoria
        Dim dataSetTmp As DataSet
        Dim textoResultado As String = ""
        ' Etapa, Empresa and Estudio come from the report parameters through TextBox10's
        ' expression, and the remaining arguments are fixed; Tables(0) assumes the query returns
        ' at least one table.
        dataSetTmp = daoCartEntre.ConsultardatosGeneralCartaEntrega(Etapa, Empresa, Estudio, 0, 0, "AC", "")
        If (dataSetTmp.Tables(0).Rows.Count > 0) Then
            If (Not IsDBNull(dataSetTmp.Tables(0).Rows(0).Item("objetivoEvaluacionCI"))) Then
                ' The stored text is used as is, so an empty string in objetivoEvaluacionCI gives
                ' an empty box rather than the default text.
                textoResultado = CStr(dataSetTmp.Tables(0).Rows(0).Item("objetivoEvaluacionCI"))
            Else
                textoResultado = My.Resources.Idioma.TextoObjetivoPruebasSustantivas
            End If
        Else
            textoResultado = My.Resources.Idioma.TextoObjetivoPruebasSustantivas
        End If
        Return textoResultado
    End Function
    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.Sitio
    End Function
    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
    Public Shared Function AmenazaObjeto() As String
        Return My.Resources.Idioma.AreasAuditadas
    End Function

    ''' <summary>
    ''' The ids are read from the processing report's parameters, not from the fields, because only
    ''' those values reach the report when it runs.
    ''' </summary>
    Protected Sub ObjetivoIADetalladoArea_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.NeedDataSource
        ' The cast assumes the sender is the processing report instance, whose Parameters hold the
        ' values that were set through the properties.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim daoInformeDat As New AccesoDatosImpl.audEtapaSiete.audDaoInformeAuditoria
        ' IdEstudio arrives as text and must convert to Integer, or CInt throws.
        Dim dataSetAreaSitio As DataSet = daoInformeDat.AreaSitio(CInt(IdEstudio), "")
        ' The rows are merged into a new table named "Table" so that they match the DataMember set
        ' below.
        Dim dataTableAreaSitio As New DataTable("Table")
        ' Merge copies both the schema and the rows of the first result table into the empty
        ' "Table", so the columns the report binds to keep their names; an empty result still
        ' gives a bound table with no rows.
        dataTableAreaSitio.Merge(dataSetAreaSitio.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dataTableAreaSitio
    End Sub
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim DataSetEmpresa As DataSet

        ' The license is read through DaoEmpresa, and only the nombreEmpresa of the first row is
        ' used; an empty first table makes Rows(0) throw.
        DataSetEmpresa = daoEmpresa.LicenciaAdquirida()
        ' The name comes from the first row of the acquired license data, after the localized
        ' label and a space.
        Return My.Resources.Idioma.Licencia + " " & DataSetEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
