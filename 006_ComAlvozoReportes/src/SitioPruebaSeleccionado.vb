' Builds a Telerik report that lists the sites of one study at one stage. Callers set IdEmpresa,
' IdEtapa and IdEstudio. Each setter writes its value into the report parameter of the same name
' and keeps a copy in a field. When the report needs data, the NeedDataSource handler queries
' sites using the stored study and stage, then binds the result. The shared functions return
' localized captions from resources, or look up company, study and license names through the
' service locator or data-access objects.
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class SitioPruebaSeleccionado
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With no data source set, Telerik raises NeedDataSource at processing time, which is
        ' where the rows are loaded.
        DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the backing field, so the report always sees
            ' the same value the property returns.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEtapa As String
    Public Property IdEtapa As String
        Get
            Return _idEtapa
        End Get
        Set(ByVal value As String)
            InicializarEtapa(value)
            _idEtapa = value
        End Set
    End Property
    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' Loads the company through the configuration service and returns nombreEmpresa from row 0. An
    ''' id with no matching row makes that row access throw. There is no declared return type, so
    ''' the result is typed Object.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim configuracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresa As DsEmpresa = configuracion.CargarEmpresa(IdEmpresa)

        Return empresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEstudio() As String
        Return My.Resources.Idioma.NombreEstudio
    End Function

    Public Shared Function NombreEstudioCompleto() As String
        Return My.Resources.Idioma.NombreEstudioCompleto
    End Function

    Private _idEstudio As Integer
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
    ''' Same pattern as NombreEstudioActual's company counterpart: loads the study through the
    ''' stage-one risk service and returns nombreEstudio from the first TblEstudio row.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)
        Dim sge As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = sge.CargarEstudio(IdEstudio)

        Return estudio.TblEstudio(0).nombreEstudio
    End Function

    Public Shared Function ReporteSitiosSeleccionados() As String
        Return My.Resources.Idioma.SitiosSeleccionados
    End Function

    Public Shared Function IdSitio() As String
        Return My.Resources.Idioma.idSitio
    End Function

    Public Shared Function IdArea() As String
        Return My.Resources.Idioma.IdArea
    End Function

    Public Shared Function Area() As String
        Return My.Resources.Idioma.AreaOrganizacional
    End Function

    Public Shared Function idOficina() As String
        Return My.Resources.Idioma.IdOficina
    End Function

    Public Shared Function Oficina() As String
        Return My.Resources.Idioma.Oficina
    End Function

    Public Shared Function idRegional() As String
        Return My.Resources.Idioma.idRegional
    End Function

    Public Shared Function Regional() As String
        Return My.Resources.Idioma.Regional
    End Function

    Private Sub SitioPruebaSeleccionado_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim dao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.DaoSitio
        Dim ds As DataSet
        Dim idEtapaMandadoAConsultar As String
        ' IdEtapa and IdEstudio must be set before the report renders, because the query reads
        ' them from the fields. An unset IdEstudio is sent as 0.
        idEtapaMandadoAConsultar = Me.IdEtapa
        ds = dao.ConsultarSitio(Me.IdEstudio, idEtapaMandadoAConsultar, "")


        ' The sender is the processing instance for this run. Binding it leaves the definition's
        ' DataSource at Nothing.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim dt As New DataTable("Table")
        ' Merge copies the schema and rows of the first result table into a new table named
        ' "Table", which matches the DataMember set next.
        dt.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt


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
        Dim configuracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As DaoEmpresa = New DaoEmpresa
        Dim dsLicencia As DataSet

        ' The license row comes straight from DaoEmpresa. The configuration service fetched above
        ' takes no part in the result.
        dsLicencia = daoEmpresa.LicenciaAdquirida()

        ' Returns the license caption, a single space, then nombreEmpresa from the first row of
        ' the first table.
        Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
