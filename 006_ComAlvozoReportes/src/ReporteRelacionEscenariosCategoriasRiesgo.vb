' Builds a Telerik report of how scenarios relate to risk categories within one study. Setting
' IdEmpresa or IdEstudio writes the value into the report parameter of the same name and keeps a
' copy in a backing field. When the report is rendered, the NeedDataSource handler reads
' IdEstudio, so that property must be set before rendering. Shared functions return localized
' captions, look up company and study names by id, and build the licence text.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Partial Public Class ReporteRelacionEscenariosCategoriasRiesgo
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        ' With DataSource left empty, Telerik raises NeedDataSource at render time, which is where
        ' this report loads its rows.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer

        Get
            Return _idEmpresa
        End Get


        Set(ByVal value As Integer)
            ' The parameter is written before the field is stored, so a missing "IdEmpresa"
            ' parameter in the report definition fails the assignment before _idEmpresa changes.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub


    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)

        Dim servicio As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsParaNombreEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        dsParaNombreEmpresa = servicio.CargarEmpresa(IdEmpresa)

        ' Only the first row is read. An id with no matching company gives an empty table, and
        ' indexing row 0 then throws.
        Return dsParaNombreEmpresa.TblEmpresa(0).nombreEmpresa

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
        Return My.Resources.Idioma.Auditoria
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloAuditoria
    End Function

    Public Property IdEstudio() As Integer

        Get
            Return _idEstudio
        End Get


        Set(ByVal value As Integer)
            ' Same order as IdEmpresa: the parameter "IdEstudio" is updated first, then the field
            ' the data handler reads.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters.Item("IdEstudio").Value = IdEstudio
    End Sub

    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim servicio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsParaNombreRiesgo As Com.Alvozo.LogicaNegocio.DsEstudio
        dsParaNombreRiesgo = servicio.CargarEstudio(IdEstudio)

        ' Takes the first row's name. A study id with no row throws here instead of returning an
        ' empty name.
        Return dsParaNombreRiesgo.TblEstudio(0).nombreEstudio

    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function ReporteMatrizRelacionEscenarioCategoriasRiesgo() As String
        Return My.Resources.Idioma.ReporteMatrizRelacionEscenarioCategoriasRiesgo
    End Function

    ''' <summary>
    ''' Loads the rows for the current IdEstudio and binds them to the report instance being
    ''' processed, which is passed in as sender.
    ''' </summary>
    Private Sub ReporteRelacionEscenariosCategoriasRiesgo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        Dim criterio As Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioCategoria
        criterio = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DaoEscenarioCategoria)
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim database As Com.Alvozo.AccesoDatos.IDataBase = Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase)

        ' Merging the DAO's first table into a new table named "Table" gives the data a fixed name
        ' that matches the DataMember set below.
        Dim contenidos = New DataTable("Table")
        contenidos.Merge(criterio.ReporteRelacionEscenariosCategoriasRiesgo(Me.IdEstudio).Tables(0))
        processingReport.DataMember = "Table"
        ' The processing report is bound rather than the definition, so each render fetches fresh
        ' rows.
        processingReport.DataSource = contenidos

    End Sub

    Public Shared Function Licencia() As String

        Dim servicio As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim servicioLicencia As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        ' The licence lookup goes straight to the data-access class instead of through the service
        ' locator.
        Dim dsEmpresaLicenciada As DataSet = servicioLicencia.LicenciaAdquirida()

        ' Joins the localized licence label, one space and the first row's nombreEmpresa. With no
        ' licensed-company row, Rows(0) throws.
        Return My.Resources.Idioma.Licencia & " " & dsEmpresaLicenciada.Tables(0).Rows(0)("nombreEmpresa")

    End Function

    ''' <summary>
    ''' Backing fields mirror the report parameters. Only _idEstudio is read when loading data.
    ''' </summary>
    Private _idEmpresa As Integer
    Private _idEstudio As Integer

End Class
