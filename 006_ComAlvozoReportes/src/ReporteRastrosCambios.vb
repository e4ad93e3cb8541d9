' Builds a change-trail report for one table from the audit-trail service, laying out one column
' of text boxes for each column the query returns. Each property setter first writes its value
' into the report parameter of the same name and then into the backing field, which the
' NeedDataSource handler later reads. The handler turns those fields into a one-row criteria
' dataset and picks a table-wide or a per-study query by IdEstudio. It then rebuilds the header
' and detail text boxes and binds a string-typed copy of the result rows. Shared functions return
' localized labels and company or study names.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class ReporteRastrosCambios


    ''' <summary>
    ''' Leaving DataSource as Nothing makes Telerik raise NeedDataSource when the report is
    ''' processed, which is where the data is actually loaded.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para Diseñador de Telerik Reporting.
        InitializeComponent()

        ' Agregue aquí código de inicialización.
        Me.DataSource = Nothing
    End Sub

#Region "Paramétros del Reporte Métodos de Asignación"

#Region "Id de Empresa"
    Private _idEmpresa As Integer
    ''' <summary>
    ''' Setting this writes ReportParameters("IdEmpresa") before the field, so the designer must
    ''' define a parameter with exactly that name; every other setter in this class follows the same
    ''' rule.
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
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
#End Region

#Region "opcionFecha"

    Private _opcionFecha As Boolean

    ''' <summary>
    ''' When True, the handler also copies fechaDe and fechaHasta into the query row; when False,
    ''' both dates are left unset and the range is not sent.
    ''' </summary>
    Public Property opcionFecha() As Boolean

        Get
            Return _opcionFecha
        End Get
        Set(ByVal value As Boolean)
            InicializarOpcionFecha(value)
            _opcionFecha = value
        End Set
    End Property

    Protected Sub InicializarOpcionFecha(ByVal opcionFecha As Boolean)
        ReportParameters("opcionFecha").Value = opcionFecha
    End Sub

#End Region

#Region "opcionUsuario"

    Private _opcionUsuario As Boolean

    ''' <summary>
    ''' Acts as a switch for cadenaUsuarios: the user list goes into the query only while this is
    ''' True.
    ''' </summary>
    Public Property opcionUsuario() As Boolean

        Get
            Return _opcionUsuario
        End Get
        Set(ByVal value As Boolean)
            InicializarOpcionUsuario(value)
            _opcionUsuario = value
        End Set
    End Property

    Protected Sub InicializarOpcionUsuario(ByVal opcionUsuario As Boolean)
        ReportParameters("opcionUsuario").Value = opcionUsuario
    End Sub

#End Region

#Region "tabla"

    Private _tabla As String

    ''' <summary>
    ''' Sent unchanged as nombreTabla in the query row; nothing here checks it against known table
    ''' names.
    ''' </summary>
    Public Property tabla() As String

        Get
            Return _tabla
        End Get
        Set(ByVal value As String)
            InicializarTabla(value)
            _tabla = value
        End Set
    End Property

    Protected Sub InicializarTabla(ByVal tabla As String)
        ReportParameters("tabla").Value = tabla
    End Sub

#End Region

#Region "tipoOperacion"

    Private _tipoOperacion As String

    ''' <summary>
    ''' Passed as-is into the query row's tipoOperacion column.
    ''' </summary>
    Public Property tipoOperacion() As String

        Get
            Return _tipoOperacion
        End Get
        Set(ByVal value As String)
            InicializarTipoOperacion(value)
            _tipoOperacion = value
        End Set
    End Property

    Protected Sub InicializarTipoOperacion(ByVal tipoOperacion As String)
        ReportParameters("tipoOperacion").Value = tipoOperacion
    End Sub

#End Region

#Region "fechaDe"

    Private _fechaDe As Date

    Public Property fechaDe() As Date

        Get
            Return _fechaDe
        End Get
        Set(ByVal value As Date)
            InicializarFechaDe(value)
            _fechaDe = value
        End Set
    End Property

    Protected Sub InicializarFechaDe(ByVal fechaDe As Date)
        ReportParameters("fechaDe").Value = fechaDe
    End Sub

#End Region

#Region "fechaHasta"

    Private _fechaHasta As Date

    Public Property fechaHasta() As Date

        Get
            Return _fechaHasta
        End Get
        Set(ByVal value As Date)
            InicializarFechaHasta(value)
            _fechaHasta = value
        End Set
    End Property

    Protected Sub InicializarFechaHasta(ByVal fechaHasta As Date)
        ReportParameters("fechaHasta").Value = fechaHasta
    End Sub

#End Region

#Region "cadenaUsuarios"

    ''' <summary>
    ''' The string is forwarded unchanged as idsUsuarios, and only when opcionUsuario is True; its
    ''' format is not checked here.
    ''' </summary>
    Private _cadenaUsuarios As String

    Public Property cadenaUsuarios() As String

        Get
            Return _cadenaUsuarios
        End Get
        Set(ByVal value As String)
            InicializarCadenaUsuarios(value)
            _cadenaUsuarios = value
        End Set
    End Property

    Protected Sub InicializarCadenaUsuarios(ByVal cadenaUsuarios As String)
        ReportParameters("cadenaUsuarios").Value = cadenaUsuarios
    End Sub

    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    ''' <summary>
    ''' Loads the study through the service locator and reads row 0 of TblEstudio, so the id must
    ''' match an existing study. With no declared return type, the result comes back as Object.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sge As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsestudio As DsEstudio
        dsestudio = sge.CargarEstudio(IdEstudio)

        Return dsestudio.TblEstudio.Item(0).nombreEstudio

    End Function

    ''' <summary>
    ''' Same pattern for the company: it reads row 0 of TblEmpresa, so the id must exist.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa
        dsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)

        Return dsEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Function

#End Region
#Region "Estudio"
    Private _idEstudio As Integer
    ''' <summary>
    ''' Zero means no study. The handler then runs the table-wide query and hides the two audit
    ''' title boxes; any other value adds idEstudio to the criteria and switches to the per-study
    ''' query.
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
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
#End Region
    ''' <summary>
    ''' For id 0 it returns "" without calling the service. For any other id it returns the
    ''' localized label, a colon, two spaces and the study name.
    ''' </summary>
    Public Shared Function NombreEstudio(ByVal IdEstudio As Integer)
        If Not IdEstudio = 0 Then
            Dim sge As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
            Dim dsestudio As DsEstudio
            dsestudio = sge.CargarEstudio(IdEstudio)
            Return My.Resources.Idioma.NombreEstudioCompleto & ":  " & dsestudio.TblEstudio.Item(0).nombreEstudio
        Else
            Return ""
        End If
    End Function
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    ''' <summary>
    ''' Appends tabla directly to the localized title with no separator, so any spacing must come
    ''' from the resource text.
    ''' </summary>
    Public Shared Function ReporteRastrosCambios(ByVal tabla As String) As String
        Return My.Resources.Idioma.ReporteRastrosCambios & tabla
    End Function
#End Region
    ''' <summary>
    ''' Runs in a fixed order: build the criteria, query, drop the text boxes made by an earlier
    ''' run, add new ones for each result column, copy the rows as strings, and bind them to the
    ''' processing report.
    ''' </summary>
    Private Sub ReportePerfilDeRiesgoResidualPorCategoríaDeRiesgo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim configPistas As Configuracion.IPistasAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.PistasAuditoria)
        Dim ds As DsConsultaCambios = New DsConsultaCambios()
        ' The criteria travel as a single row, so every following assignment targets index 0.
        ds.TblConsultaCambios.AddTblConsultaCambiosRow(ds.TblConsultaCambios.NewTblConsultaCambiosRow())
        ds.TblConsultaCambios(0).idEmpresa = Me.IdEmpresa
        ds.TblConsultaCambios(0).nombreTabla = Me.tabla
        ds.TblConsultaCambios(0).tipoOperacion = Me.tipoOperacion
        ds.TblConsultaCambios(0).opcionPorFecha = Me.opcionFecha
        If Me.opcionFecha Then
            ds.TblConsultaCambios(0).fechaDe = Me.fechaDe
            ds.TblConsultaCambios(0).fechaHasta = Me.fechaHasta
        End If
        ds.TblConsultaCambios(0).opcionPorUsuario = Me.opcionUsuario
        If Me.opcionUsuario Then
            ds.TblConsultaCambios(0).idsUsuarios = Me.cadenaUsuarios
        End If
        Dim processingReport As Telerik.Reporting.Processing.Report
        Dim dsCambios As DataSet
        ' The study flag drives both the service call and the visibility of the audit title boxes,
        ' so the two always change together.
        If Me.IdEstudio = 0 Then
            dsCambios = configPistas.ConsultarCambiosEnTabla(ds)
            Me.txtTituloAuditoria.Visible = False
            Me.txtNombreAuditoria.Visible = False
        Else
            ds.TblConsultaCambios(0).idEstudio = Me.IdEstudio
            dsCambios = configPistas.ConsultarCambiosEnTablasEstudio(ds)
            Me.txtTituloAuditoria.Visible = True
            Me.txtNombreAuditoria.Visible = True
        End If
        Dim dt As DataTable = New DataTable
        Dim col As DataColumn
        Dim Row, sourceRow As DataRow
        Dim tipoColumna As Type
        ' Every generated column is typed String, so values of any source type are converted to
        ' text when the rows are copied below.
        tipoColumna = Type.GetType("System.String")

        Dim cont As Integer = 0
        ' Loops backwards so RemoveAt does not shift items not yet checked. Removing boxes by name
        ' prefix lets a repeat run rebuild the layout without stacking copies on top of old ones.
        For i As Integer = Me.ReportHeaderSection1.Items.Count - 1 To 0 Step -1
            If Me.ReportHeaderSection1.Items(i).Name IsNot Nothing AndAlso Me.ReportHeaderSection1.Items(i).Name.StartsWith("txtColumnaResultado") Then
                Me.ReportHeaderSection1.Items.RemoveAt(i)
            End If
        Next
        For i As Integer = Me.DetailSection1.Items.Count - 1 To 0 Step -1
            If Me.DetailSection1.Items(i).Name IsNot Nothing AndAlso Me.DetailSection1.Items(i).Name.StartsWith("txtContenidoColumna") Then
                Me.DetailSection1.Items.RemoveAt(i)
            End If
        Next
        ' Creates one header box and one detail box for each result column, both with the same x
        ' position and width, so headings line up above their values.
        For Each col In dsCambios.Tables(0).Columns
            dt.Columns.Add(col.ColumnName, tipoColumna)
            Dim txtColumnaResultado As Telerik.Reporting.TextBox = New Telerik.Reporting.TextBox()
            Me.ReportHeaderSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtColumnaResultado})
            '... agregar contenido columnas
            txtColumnaResultado.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.4076070785522461 + (3.232703685760498 * cont) + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.8095238208770752, Telerik.Reporting.Drawing.UnitType.Cm))
            txtColumnaResultado.Name = "txtColumnaResultado" & cont
            txtColumnaResultado.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.232703685760498, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
            txtColumnaResultado.Value = col.ColumnName
            txtColumnaResultado.Style.Font.Bold = True
            ' ... agregar contenido de columnas
            Dim txtContenidoColumna As Telerik.Reporting.TextBox = New Telerik.Reporting.TextBox
            Me.DetailSection1.Items.AddRange(New Telerik.Reporting.ReportItemBase() {txtContenidoColumna})
            txtContenidoColumna.Location = New Telerik.Reporting.Drawing.PointU(New Telerik.Reporting.Drawing.Unit(0.4076070785522461 + (3.232703685760498 * cont) + 0.5, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(0.0531102754175663, Telerik.Reporting.Drawing.UnitType.Cm))
            txtContenidoColumna.Name = "txtContenidoColumna" & cont
            txtContenidoColumna.Size = New Telerik.Reporting.Drawing.SizeU(New Telerik.Reporting.Drawing.Unit(3.232703685760498, Telerik.Reporting.Drawing.UnitType.Cm), New Telerik.Reporting.Drawing.Unit(1.5999998450279236, Telerik.Reporting.Drawing.UnitType.Cm))
            ' Binds the detail box to the field of the same name in the bound table; this works
            ' because dt keeps the source column names.
            txtContenidoColumna.Value = "=Fields." & col.ColumnName
            cont = cont + 1

        Next
        ' Copies values by position, which is valid because dt's columns were added in the
        ' source's column order. Each value becomes a string through the column type.
        For Each sourceRow In dsCambios.Tables(0).Rows
            Row = dt.NewRow()
            For cont = 0 To dt.Columns.Count - 1
                Row.Item(dt.Columns(cont)) = sourceRow.Item(cont)
            Next
            dt.Rows.Add(Row)
        Next

        ' sender is the processing instance, so the data is attached there rather than to this
        ' definition object. Merging into a table named "Table" matches the DataMember set next.
        processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim theDataSet As DataTable
        theDataSet = New DataTable("Table")
        theDataSet.Merge(dt)
        processingReport.DataMember = "Table"
        processingReport.DataSource = theDataSet
    End Sub
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function
    ''' <summary>
    ''' Returns the audit-module label, not a resource named after this function.
    ''' </summary>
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
    ''' Reads nombreEmpresa from row 0 of the first table returned by LicenciaAdquirida and prefixes
    ''' it with the localized licence label and a space; that query must return at least one row.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim r As Data.DataSet
        r = daoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & r.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function

End Class
