' Builds a Telerik report of selected sites for a study and stage, with its caption text taken
' from the localized resource file. Setting IdEmpresa, IdEtapa or IdEstudio writes the value into
' the report parameter of the same name and into a private field. When the report is processed,
' the NeedDataSource handler reads the study and stage fields, queries the site data access object
' and binds the first result table. The shared functions return localized labels, or look up
' company, study and license names through the service locator and data access objects, reading
' only the first row returned.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

Partial Public Class SitioPruebaSeleccionadoE7

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' With DataSource left empty, the Telerik engine raises NeedDataSource at processing time.
        ' The handler below then loads the data using the Ids set at that moment.
        Me.DataSource = Nothing
    End Sub


    Dim _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The report parameter is written before the field, so after a successful set both
            ' hold the same company Id.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Dim _idEtapa As Integer
    Public Property IdEtapa() As Integer
        Get
            Return _idEtapa
        End Get
        Set(value As Integer)
            ' Follows the same pattern as IdEmpresa. Note that the data load reads this field, not
            ' the report parameter, so the property must be set before the report is processed.
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(IdEtapa As Integer)
        ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    'Nombre de la Empresa
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim config As IConfiguracionEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim datosEmpresa = config.CargarEmpresa(IdEmpresa)
        ' Takes only the first row of the company table. An Id with no matching row fails here
        ' instead of returning an empty name.
        Return (datosEmpresa.TblEmpresa(0).nombreEmpresa)
    End Function

    'Pagina
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    'Nombre de la Empresa - Abreviado
    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    'Nombre del Estudio
    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    'Nombre del Estudio Completo
    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    Dim _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            ' The study Id set here is the first argument of the site query in the NeedDataSource
            ' handler.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(IdEstudio As Integer)
        ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    'Nombre del Estudio
    Public Shared Function NombreEstudioActual(IdEstudio As Integer)
        Dim estudio As ISistemaGestionRiesgosEtapaUno
        estudio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEstudio = estudio.CargarEstudio(IdEstudio)
        ' Reads only the first study row returned for the given Id, in the same way as
        ' NombreEmpresaActual.
        Return (datosEstudio.TblEstudio(0).nombreEstudio)
    End Function

    'Titulo Reporte
    Public Shared Function ReporteSitiosSeleccionados() As String
        Return My.Resources.Idioma.SitioSeleccionadoPruebaSustantiva
    End Function

    'Identificador Sitio
    Public Shared Function IdSitio() As String
        Return My.Resources.Idioma.idSitio
    End Function

    'Identificador Area
    Public Shared Function IdArea() As String
        Return My.Resources.Idioma.IdArea
    End Function

    'Area Organizacional
    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    'Identificador Oficina
    Public Shared Function idOficina() As String
        Return My.Resources.Idioma.IdOficina
    End Function

    'Oficina
    Public Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function

    'Identificador Regional
    Public Shared Function idRegional() As String
        Return My.Resources.Idioma.idRegional
    End Function

    'Regional
    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function

    'Carga los sitios seleccionados
    Private Sub SitioPruebaSeleccionado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim DaoPruebaSitio As New DaoSitio
        ' The stage is passed as text with a leading zero added, so stage 7 becomes "07" and stage
        ' 12 becomes "012". The third argument is an empty string.
        Dim sitio = DaoPruebaSitio.ConsultarSitioSeleccionadoCheckListPorSitio(IdEstudio, "0" & IdEtapa, "")
        ' The sender is the processing instance of the report, and this run's data must be bound
        ' to it.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim tablaReporte As New DataTable("Table")

        ' Merging copies the rows and columns of the first result table into a new table named
        ' "Table". That name matches the DataMember set on the next line.
        tablaReporte.Merge(sitio.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tablaReporte

    End Sub

    'Modulo
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    'Modulo
    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    'Auditoria
    Public Shared Function Auditoria() As String
        Return My.Resources.Idioma.Auditoria
    End Function

    'fechaReporte
    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    'licencia
    Public Shared Function Licencia() As String
        Dim config As IConfiguracionEmpresa
        config = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim DaoPruebaSitio As New DaoEmpresa
        Dim licencia2 As DataSet = DaoPruebaSitio.LicenciaAdquirida()
        ' Appends the company name from the first row of the first license table to the localized
        ' license label, separated by a space.
        Return My.Resources.Idioma.Licencia & " " & licencia2.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
