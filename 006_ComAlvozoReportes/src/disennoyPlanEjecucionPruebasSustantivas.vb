Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion


''' <summary>
''' Telerik report that lists the audit techniques chosen for a study, grouped by idTecnica, with
''' two subreports per detail row. Callers set IdEmpresa, IdEstudio and IdEtapa before rendering,
''' because NeedDataSource reads the fields while header expressions and subreport bindings read the
''' matching parameters. ExisteInfo lets a caller check beforehand whether the stage yields any
''' rows.
''' </summary>
Public Class DisennoyPlanEjecucionPruebasSustantivas
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Paired with the IdEstudio report parameter. In the shown code it is assigned only by the
    ''' property setter, so the field and the parameter stay equal.
    ''' </summary>
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Kept as a string because the stage codes are compared as text, and their leading zero would
    ''' be lost as a number.
    ''' </summary>
    Private _idEtapa As String
    Public Sub New()

        ' Required for telerik Reporting designer support
        InitializeComponent()

        ' Telerik raises NeedDataSource only while DataSource is Nothing, so setting it here would
        ' bypass the stage-based loading.
        DataSource = Nothing
    End Sub


    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            ' The value goes into the report parameter as well as the field. Header expressions
            ' and subreport bindings read Parameters.*, not the field. The parameter names must
            ' match those added in InitializeComponent.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        ' The IdEstudio parameter is declared as Integer in InitializeComponent, and header
        ' expressions pass it through CInt to obtenerNombreEstudio and obtenerNombreEmpresa.
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The parameter feeds "=Parameters.IdEmpresa" in both subreports, and NeedDataSource
            ' passes the field to the technique query.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdEtapa() As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            ' IdEtapa is the only parameter declared without a type, and only SubReport1 receives
            ' it. SubReport2 gets no stage.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub


    ''' <summary>
    ''' Called from a header expression with the IdEstudio parameter. It reads only the first row
    ''' returned for the study.
    ''' </summary>
    Public Shared Function obtenerNombreEstudio(ByVal idEstudio As Int32)

        Dim servSistemaGestionRiesgosEtapaUno As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        ' A new service is obtained on every call, and obtenerNombreEmpresa loads the same study
        ' again, so each render reads the study twice for the header.
        servSistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEs As DsEstudio = servSistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        ' TblEstudio(0) raises an exception when the study id has no row, so the header expression
        ' fails rather than printing blank.
        Return (dsEs.TblEstudio(0).nombreEstudio)

    End Function

    ''' <summary>
    ''' This takes a study id, not a company id, because the company name is read from the study's
    ''' row. An id with no study row raises an exception on the first-row access.
    ''' </summary>
    Public Shared Function obtenerNombreEmpresa(ByVal idEstudio As Int32)

        Dim servSistemaGestionRiesgosEtapaUno As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        servSistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEs As DsEstudio = servSistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        Return (dsEs.TblEstudio(0).nombreEmpresa)

    End Function

#Region "METODOS DE NOMBRES DE LAS COLUMNAS DE LAS TABLAS DE LOS REPORTES."
    ''' <summary>
    ''' These functions are Public Shared so that report expressions such as "=Pagina() +
    ''' PageNumber" can call them by name.
    ''' </summary>
    Public Shared Function Pagina() As String
        ' Each label is read from the Idioma resources, so its text follows the culture those
        ' resources resolve to when the report renders.
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function FechaConsumo() As String
        Return My.Resources.Idioma.fechaconsumo
    End Function

    Public Shared Function precioUnitario() As String
        Return My.Resources.Idioma.preciounidad
    End Function

    Public Shared Function cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function

    Public Shared Function Tecnica() As String
        Return My.Resources.Idioma.TecnicaAuditoria
    End Function

    Public Shared Function control() As String
        Return My.Resources.Idioma.Control
    End Function

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function NombreEmpresa() As String
        ' This is the label for TextBox8. The company name shown beside it comes from
        ' obtenerNombreEmpresa.
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteDisenoPruebasSustantivas() As String
        ' This is the title text bound to txtTitulo.
        Return My.Resources.Idioma.ReporteDisenoPruebasSustantivas
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        ' This is the value shown beside the Modulo() label in the header.
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        ' This label sits beside TextBox10, which prints NOW() formatted as dd/MM/yyyy.
        Return My.Resources.Idioma.FechaReporte
    End Function

    ''' <summary>
    ''' Appends the nombreEmpresa of the first licence row to the localized label for the page
    ''' footer.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servconfiguracionempresa As IConfiguracionEmpresa
        servconfiguracionempresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)

        Dim daoEmpresa As New ConfiguracionEmpresa.DaoEmpresa()
        ' Page footer items are evaluated for each page, so the licence query runs once per
        ' rendered page. Tables(0).Rows(0) raises an exception if no licence row exists.
        Dim resultslicencia As DataSet = daoEmpresa.LicenciaAdquirida()

        ' "+" joins the label and the space, then "&" turns the nombreEmpresa cell, an Object,
        ' into text.
        Return My.Resources.Idioma.Licencia + " " & resultslicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function
#End Region

#Region "LLENADO DE LOS DATA SOURCE"
    ''' <summary>
    ''' Only stage "040406" (filter "C") and stage "040407" (filter "S") load rows. Any other stage
    ''' leaves the data source unset, so the report prints headers but no detail. Keep these
    ''' branches in step with ExisteInfo.
    ''' </summary>
    Private Sub DisennoyPlanEjecucionPruebasSustantivas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' ExisteInfo makes the same DAO call, so a caller that checks first queries the data
        ' twice.
        Dim daoTecnicaAuditoria As New audConfiguracionAuditoria.DaoTecnicaAuditoria()
        Dim result As DataSet
        'Primer subReporte
        If Me.IdEtapa = "040406" Then

            ' The two branches differ only in the filter letter and the stage code. The empty last
            ' argument is passed to the DAO as given.
            result = daoTecnicaAuditoria.ConsultarTecnicaSeleccionada(Me.IdEmpresa, Me.IdEstudio, "C", Me.IdEtapa, "")

            ' The data is bound to the processing instance passed as sender, not to this
            ' definition, so it applies only to the current rendering.
            Dim processingReport As Telerik.Reporting.Processing.Report = _
            CType(sender, Telerik.Reporting.Processing.Report)
            Dim data As New DataTable("Table")
            ' The rows are copied into a table named "Table" so that DataMember "Table" finds
            ' them. The rows must carry idTecnica for the grouping, id and nombre for the group
            ' header, and idTecnicaAuditoriaSeleccionada for both subreports.
            data.Merge(result.Tables(0))
            ' Both assignments target the processing report, so the report definition keeps
            ' DataSource Nothing and NeedDataSource fires again on the next render.
            processingReport.DataMember = "Table"
            processingReport.DataSource = data

            'Segundo subReporte
        ElseIf Me.IdEtapa = "040407" Then

            ' This is the same query as the first branch with filter "S". Group1 still groups the
            ' result by idTecnica.
            result = daoTecnicaAuditoria.ConsultarTecnicaSeleccionada(Me.IdEmpresa, Me.IdEstudio, "S", Me.IdEtapa, "")

            Dim processingReport As Telerik.Reporting.Processing.Report = _
            CType(sender, Telerik.Reporting.Processing.Report)
            Dim data As New DataTable("Table")
            ' Tables(0) is read without checking the table count, so a result with no table raises
            ' an exception here, while ExisteInfo returns False for it.
            data.Merge(result.Tables(0))
            processingReport.DataMember = "Table"
            processingReport.DataSource = data

        End If

    End Sub
#End Region

#Region "VERIFICACION DE INFORMACION"
    ''' <summary>
    ''' Returns True only when the stage's query yields at least one row. It uses the same stage
    ''' codes and filters as NeedDataSource, so both must change together.
    ''' </summary>
    Public Shared Function ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String)
        Dim daoTecnicaAuditoria As New audConfiguracionAuditoria.DaoTecnicaAuditoria()
        ' Starting from an empty DataSet lets an unknown stage reach the count check with zero
        ' tables, so it returns False instead of failing.
        Dim result As New DataSet()
        'Primer subReporte
        If IdEtapa = "040406" Then

            result = daoTecnicaAuditoria.ConsultarTecnicaSeleccionada(IdEmpresa, IdEstudio, "C", IdEtapa, "")

            'Segundo subReporte
        ElseIf IdEtapa = "040407" Then

            result = daoTecnicaAuditoria.ConsultarTecnicaSeleccionada(IdEmpresa, IdEstudio, "S", IdEtapa, "")

        End If

        ' AndAlso stops before Tables(0) when there is no table. For example, stage "999999" runs
        ' no query, leaves 0 tables and returns False.
        If result.Tables.Count > 0 AndAlso result.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisennoyPlanEjecucionPruebasSustantivas))
        Dim ReportParameter1 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter2 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Dim ReportParameter3 As Telerik.Reporting.ReportParameter = New Telerik.Reporting.ReportParameter()
        Me.DetailSection1 = New Telerik.Reporting.DetailSection()
        Me.SubReport2 = New Telerik.Reporting.SubReport()
        Me.SubReporteCifrasaVerificarporTecnica1 = New Com.Alvozo.Reportes.SubReporteCifrasaVerificarporTecnica()
        Me.SubReport1 = New Telerik.Reporting.SubReport()
        Me.SubReporteDisenoyPlanEjecucion1 = New Com.Alvozo.Reportes.SubReporteDisenoyPlanEjecucion()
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
        Me.ReportFooterSection1 = New Telerik.Reporting.ReportFooterSection()
        Me.Group1 = New Telerik.Reporting.Group()
        Me.GroupFooterSection1 = New Telerik.Reporting.GroupFooterSection()
        Me.GroupHeaderSection1 = New Telerik.Reporting.GroupHeaderSection()
        Me.TextBox4 = New Telerik.Reporting.TextBox()
        Me.TextBox5 = New Telerik.Reporting.TextBox()
        CType(Me.SubReporteCifrasaVerificarporTecnica1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubReporteDisenoyPlanEjecucion1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DetailSection1
        '
        Me.DetailSection1.Height = New Telerik.Reporting.Drawing.Unit(2.0121688842773438R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.SubReport2, Me.SubReport1})
        Me.DetailSection1.Name = "DetailSection1"
        '
        'SubReport2
        '
        Me.SubReport2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.099999971687793732R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.19999994337558746R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport2.Name = "SubReport2"
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport2.Parameters.Add(New Telerik.Reporting.Parameter("IdTecnicaAuditoriaSeleccionada", "=Fields.idTecnicaAuditoriaSeleccionada"))
        Me.SubReport2.ReportSource = Me.SubReporteCifrasaVerificarporTecnica1
        Me.SubReport2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(17.09980010986328R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'SubReport1
        '
        Me.SubReport1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.199899822473526R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1000005006790161R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.SubReport1.Name = "SubReport1"
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEmpresa", "=Parameters.IdEmpresa"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEstudio", "=Parameters.IdEstudio"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdTecnicaAuditoriaSeleccionada", "=Fields.idTecnicaAuditoriaSeleccionada"))
        Me.SubReport1.Parameters.Add(New Telerik.Reporting.Parameter("IdEtapa", "=Parameters.IdEtapa"))
        Me.SubReport1.ReportSource = Me.SubReporteDisenoyPlanEjecucion1
        Me.SubReport1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.999900817871094R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        '
        'PageFooterSection1
        '
        Me.PageFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.62655496597290039R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageFooterSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.pageInfoTextBox, Me.TextBox19})
        Me.PageFooterSection1.Name = "PageFooterSection1"
        Me.PageFooterSection1.Style.BorderStyle.Top = Telerik.Reporting.Drawing.BorderType.None
        '
        'pageInfoTextBox
        '
        Me.pageInfoTextBox.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(12.923051834106445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.026555137708783149R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Name = "pageInfoTextBox"
        Me.pageInfoTextBox.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.3998003005981445R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.pageInfoTextBox.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Right
        Me.pageInfoTextBox.StyleName = "PageInfo"
        Me.pageInfoTextBox.Value = "=Pagina() + PageNumber"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.29990383982658386R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.473542213439941R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox19.Value = "=Licencia()"
        '
        'ReportHeaderSection1
        '
        Me.ReportHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(4.2999997138977051R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.txtTitulo, Me.TextBox18, Me.TextBox1, Me.TextBox15, Me.TextBox16, Me.TextBox17, Me.TextBox2, Me.TextBox8, Me.TextBox10})
        Me.ReportHeaderSection1.Name = "ReportHeaderSection1"
        Me.ReportHeaderSection1.Style.BackgroundImage.ImageData = CType(resources.GetObject("ReportHeaderSection1.Style.BackgroundImage.ImageData"), System.Drawing.Image)
        Me.ReportHeaderSection1.Style.BackgroundImage.Repeat = Telerik.Reporting.Drawing.BackgroundRepeat.Repeat
        Me.ReportHeaderSection1.Style.BorderStyle.Bottom = Telerik.Reporting.Drawing.BorderType.None
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40476158261299133R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(3.6677248477935791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(16.295236587524414R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5388886332511902R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.txtTitulo.Style.Color = System.Drawing.Color.DarkCyan
        Me.txtTitulo.Style.Font.Size = New Telerik.Reporting.Drawing.Unit(12.0R, Telerik.Reporting.Drawing.UnitType.Point)
        Me.txtTitulo.Style.TextAlign = Telerik.Reporting.Drawing.HorizontalAlign.Center
        Me.txtTitulo.Value = "=ReporteDisenoPruebasSustantivas()"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40476158261299133R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.7751321792602539R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731448650360107R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox18.Style.Font.Bold = True
        Me.TextBox18.StyleName = "PageInfo"
        Me.TextBox18.Value = "=FechaReporte() + "":"""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.7857141494750977R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.36772492527961731R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.2734451293945313R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox1.Style.Font.Bold = False
        Me.TextBox1.StyleName = "PageInfo"
        Me.TextBox1.Value = "=ModuloDato()"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.4999997615814209R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.36772492527961731R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.1731457710266113R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox15.Style.Font.Bold = True
        Me.TextBox15.StyleName = "PageInfo"
        Me.TextBox15.Value = "=Modulo() + "":"""
        '
        'TextBox16
        '
        Me.TextBox16.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(3.4999997615814209R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(4.1731457710266113R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox16.Style.Font.Bold = True
        Me.TextBox16.StyleName = "PageInfo"
        Me.TextBox16.Value = "=Auditoria() + "":"""
        '
        'TextBox17
        '
        Me.TextBox17.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(7.7857141494750977R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.1613757610321045R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(8.2734451293945313R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.60000002384185791R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox17.Style.Font.Bold = False
        Me.TextBox17.StyleName = "PageInfo"
        Me.TextBox17.Value = "=obtenerNombreEstudio(Cint(Parameters.idEstudio))"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.5052909851074219R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0608463287353516R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(9.8798980712890625R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox2.Value = "=obtenerNombreEmpresa(Cint(Parameters.IdEstudio))"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.40476158261299133R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.0608463287353516R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox8.Style.Font.Bold = True
        Me.TextBox8.Value = "=NombreEmpresa() + "":"""
        '
        'TextBox10
        '
        Me.TextBox10.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.5052909851074219R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(2.7751321792602539R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(5.3999996185302734R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox10.Value = "=NOW().toString(""dd/MM/yyyy"")"
        '
        'ReportFooterSection1
        '
        Me.ReportFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.25333797931671143R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.ReportFooterSection1.Name = "ReportFooterSection1"
        '
        'Group1
        '
        Me.Group1.GroupFooter = Me.GroupFooterSection1
        Me.Group1.GroupHeader = Me.GroupHeaderSection1
        Me.Group1.Grouping.AddRange(New Telerik.Reporting.Data.Grouping() {New Telerik.Reporting.Data.Grouping("=Fields.idTecnica")})
        Me.Group1.GroupKeepTogether = Telerik.Reporting.GroupKeepTogether.FirstDetail
        '
        'GroupFooterSection1
        '
        Me.GroupFooterSection1.Height = New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupFooterSection1.Name = "GroupFooterSection1"
        '
        'GroupHeaderSection1
        '
        Me.GroupHeaderSection1.Height = New Telerik.Reporting.Drawing.Unit(1.0322748422622681R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.GroupHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.TextBox4, Me.TextBox5})
        Me.GroupHeaderSection1.Name = "GroupHeaderSection1"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.199899822473526R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.13227513432502747R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.8731446266174316R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox4.Style.Font.Bold = True
        Me.TextBox4.Value = "=Tecnica() + "":"""
        '
        'TextBox5
        '
        Me.TextBox5.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(4.3004288673400879R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.13237524032592773R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(12.195767402648926R, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.5999998450279236R, Telerik.Reporting.Drawing.UnitType.Cm))
        Me.TextBox5.Value = "=Fields.id+ '-'+ Fields.nombre"
        '
        'DisennoyPlanEjecucionPruebasSustantivas
        '
        Me.Groups.AddRange(New Telerik.Reporting.Group() {Me.Group1})
        Me.Items.AddRange(New Telerik.Reporting.ReportItemBase() {Me.GroupHeaderSection1, Me.GroupFooterSection1, Me.DetailSection1, Me.PageFooterSection1, Me.ReportHeaderSection1, Me.ReportFooterSection1})
        Me.PageSettings.Landscape = False
        Me.PageSettings.Margins.Bottom = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Left = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Right = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
        Me.PageSettings.Margins.Top = New Telerik.Reporting.Drawing.Unit(2.5396826267242432R, Telerik.Reporting.Drawing.UnitType.Cm)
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
        Me.Width = New Telerik.Reporting.Drawing.Unit(17.299699783325195R, Telerik.Reporting.Drawing.UnitType.Cm)
        CType(Me.SubReporteCifrasaVerificarporTecnica1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubReporteDisenoyPlanEjecucion1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents PageFooterSection1 As Telerik.Reporting.PageFooterSection
    Friend WithEvents ReportHeaderSection1 As Telerik.Reporting.ReportHeaderSection
    Friend WithEvents txtTitulo As Telerik.Reporting.TextBox
    Friend WithEvents pageInfoTextBox As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The page footer box shows Licencia().
    ''' </summary>
    Friend WithEvents TextBox19 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox18 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox15 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox16 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The header box shows obtenerNombreEstudio(CInt(Parameters.idEstudio)).
    ''' </summary>
    Friend WithEvents TextBox17 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The header box shows obtenerNombreEmpresa applied to the study id, not to IdEmpresa.
    ''' </summary>
    Friend WithEvents TextBox2 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox8 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox10 As Telerik.Reporting.TextBox
    Friend WithEvents ReportFooterSection1 As Telerik.Reporting.ReportFooterSection
    ''' <summary>
    ''' Groups detail rows by Fields.idTecnica and keeps each group header on the same page as its
    ''' first detail row.
    ''' </summary>
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' The group header value is Fields.id + '-' + Fields.nombre from the current row.
    ''' </summary>
    Friend WithEvents TextBox5 As Telerik.Reporting.TextBox
    ''' <summary>
    ''' Shows SubReporteCifrasaVerificarporTecnica1 and receives IdEmpresa, IdEstudio and the row's
    ''' idTecnicaAuditoriaSeleccionada.
    ''' </summary>
    Friend WithEvents SubReport2 As Telerik.Reporting.SubReport
    ''' <summary>
    ''' Shows SubReporteDisenoyPlanEjecucion1 and receives the same three values plus IdEtapa.
    ''' </summary>
    Friend WithEvents SubReport1 As Telerik.Reporting.SubReport
    Friend WithEvents SubReporteDisenoyPlanEjecucion1 As Com.Alvozo.Reportes.SubReporteDisenoyPlanEjecucion
    Friend WithEvents SubReporteCifrasaVerificarporTecnica1 As Com.Alvozo.Reportes.SubReporteCifrasaVerificarporTecnica
End Class
