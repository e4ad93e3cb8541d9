' Partial class of a Telerik report that lists the critical figures selected for one study and
' company. Setting IdEmpresa or IdEstudio copies the value into the report parameter with the same
' name and keeps it in a backing field. When the report renders, NeedDataSource reads both
' properties, queries audCifra and binds the result. The shared functions return localized label
' text from the Idioma resources, or look up the company, study or licence name through the
' service locator or data access classes.
Partial Public Class CifraCriticaSeleccionada
     

    Private _idEmpresa As Integer
    Private _idEstudio As Integer

    ''' <summary>
    ''' Nothing is bound here. The real data is attached at render time by the NeedDataSource
    ''' handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.DataSource = Nothing 'esta linea se agrego para solucionar el problema en que si 
        'dejabamos el guardar en el designer se dañaría y la precarga de datos para propositos se disenno 
        'se guardaría con lo que el report cargaba al guardar haciendo que no pudieramos probar los cambios realizados
    End Sub

    ''' <summary>
    ''' The setter writes the report parameter first and the field second. The report must therefore
    ''' define a parameter named IdEmpresa.
    ''' </summary>
    Public Property IdEmpresa() As Integer
        Set(ByVal value As Integer)
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property
    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        CType(Me.ReportParameters("IdEmpresa"), Telerik.Reporting.ReportParameter).Value = IdEmpresa
    End Sub
    ''' <summary>
    ''' Loads the company by id and returns nombreEmpresa from the first row. If the dataset has no
    ''' rows, indexing row 0 throws.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim cfgEmp As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As LogicaNegocio.DsEmpresa = cfgEmp.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function Pagina() As String 'Retorna el string Pagina segun el idioma del usuario
        Return My.Resources.Idioma.Pagina
    End Function
    Public Shared Function NombreEmpresa() As String 'Retorna el string Empresa segun el idioma del usuario
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function
    Public Shared Function NombreEstudio() As String 'Retorna el string Estudio segun el idioma del usuario
        Return My.Resources.Idioma.NombreEstudio
    End Function
    Public Shared Function NombreEstudioCompleto() As String 'Retorna el string Estudio segun el idioma del usuario
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function
    ''' <summary>
    ''' Mirrors IdEmpresa. The report must define a parameter named IdEstudio, and the value is
    ''' written there before it is stored.
    ''' </summary>
    Public Property IdEstudio() As Integer
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        CType(Me.ReportParameters("IdEstudio"), Telerik.Reporting.ReportParameter).Value = IdEstudio
    End Sub
    ''' <summary>
    ''' Gets the study through the risk-management stage-one service and returns nombreEstudio from
    ''' the first row of TblEstudio. An empty result throws on row 0.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim ds As LogicaNegocio.DsEstudio
        Dim proxyProcesoFase As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        proxyProcesoFase = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = proxyProcesoFase.CargarEstudio(IdEstudio)
        Return ds.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteCifraAmenaza() As String
        Return My.Resources.Idioma.CifraCritica
    End Function
    Public Shared Function IdAmenaza() As String
        Return My.Resources.Idioma.IdAmenaza
    End Function
    Public Shared Function IdCifra() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function
    Public Shared Function Cifra() As String
        Return My.Resources.Idioma.CifrCritica
    End Function
    Public Shared Function TipoDato() As String
        Return My.Resources.Idioma.TipoDato
    End Function
    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function
    ''' <summary>
    ''' Uses the IdEstudio and IdEmpresa properties, not the parameter values. If neither property
    ''' was set before rendering, both are 0. The third argument is always an empty string.
    ''' </summary>
    Private Sub CifraCriticaSeleccionada_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim ds As DataSet
        Dim tabla As DataTable
        Dim cc As New AccesoDatosImpl.audEtapaSiete.audCifra
        ds = cc.ReporteCifraAmenazaSeleccionada(IdEstudio, IdEmpresa, "")
        ' Binding goes to the processing instance passed as sender, so only this rendering
        ' receives the data.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Only the first returned table is copied into a new table named "Table". This makes the
        ' DataMember set below match whatever name the source table had.
        tabla = New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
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
    ''' <summary>
    ''' Builds the licence line from the Licencia label, a single space, and nombreEmpresa from the
    ''' first row of LicenciaAdquirida's first table. For example, label L and name N give "L N".
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim cfgEmp As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim ds As DataSet
        ds = empresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & ds.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function
End Class
