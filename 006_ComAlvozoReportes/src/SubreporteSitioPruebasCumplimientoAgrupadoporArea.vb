' A Telerik subreport that lists the sites of one study and stage, loaded on demand when the
' report engine asks for data. Setting IdEmpresa, IdEtapa or IdEstudio writes the value into the
' report parameter of the same name and then into a backing field. The NeedDataSource handler
' later reads IdEstudio and IdEtapa back from the processing report's parameters, queries DaoSitio
' and binds the first result table. The shared functions return localized label text from the
' Idioma resources, or look up company, study and license names through the service locator and
' DAOs.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Imports System.Resources
Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Imports Com.Alvozo.Recursos
Partial Public Class SubreporteSitioPruebasCumplimientoAgrupadoporArea
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Backing fields only echo what the setters last assigned; the data query reads the report
    ''' parameters, not these fields.
    ''' </summary>
    Private _idEmpresa As Integer
    Private _idEtapa As String
    Private _idEstudio As Integer

    Public Sub New()
        InitializeComponent()
        ' Clearing DataSource lets Telerik raise NeedDataSource at processing time, so the site
        ' query runs with the parameter values current at that moment.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(value As Integer)
            ' The parameter is set before the field because the parameter is what reaches the data
            ' query; setting only the field would not change which rows load.
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdEtapa As String
        Get
            Return Me._idEtapa
        End Get
        Set(value As String)
            InicializarEtapa(value)
            Me._idEtapa = value
        End Set
    End Property

    Protected Sub InicializarEtapa(ByVal IdEtapa As String)
        Me.ReportParameters("IdEtapa").Value = IdEtapa
    End Sub

    ''' <summary>
    ''' No return type is declared, so this returns Object: the nombreEmpresa of the first
    ''' TblEmpresa row, and an empty result makes the (0) index fail.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicioConfiguracion As Configuracion.IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), Configuracion.IConfiguracionEmpresa)

        Dim CargaComboBoxEmpresa As DsEmpresa = servicioConfiguracion.CargarEmpresa(IdEmpresa)
        Return CargaComboBoxEmpresa.TblEmpresa(0).nombreEmpresa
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

    Public Property IdEstudio As Integer
        Get
            Return Me._idEstudio
        End Get
        Set(value As Integer)
            InicializarEstudio(value)
            Me._idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Same shape as NombreEmpresaActual: the study name comes from the first TblEstudio row
    ''' returned for the given id.
    ''' </summary>
    Public Shared Function NombreEstudioActual(ByVal IdEstudio As Integer)

        Dim estudio As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim datosEstudio As DsEstudio

        datosEstudio = estudio.CargarEstudio(IdEstudio)

        Return datosEstudio.TblEstudio(0).nombreEstudio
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

    Public Shared Function AreasTerceros() As String
        Return My.Resources.Idioma.AreasyTeceros
    End Function

    Public Shared Function Sitios() As String
        Return My.Resources.Idioma.Sitios
    End Function

    Private Sub SubreporteSitioPruebasCumplimientoAgrupadoporArea_NeedDataSource(sender As Object, e As EventArgs) Handles Me.NeedDataSource

        ' The sender is the processing instance for this run, which carries the resolved parameter
        ' values, rather than this definition object.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim valorIdEtapa As String
        Dim valorIdEstudio As String

        ' The study id is turned into text here because ConsultarSitio receives both ids as
        ' strings.
        valorIdEstudio = processingReport.Parameters("IdEstudio").ToString()
        valorIdEtapa = processingReport.Parameters("IdEtapa").ToString()

        Dim daoConsultaSitio As New DaoSitio
        Dim DataSetSitio As DataSet

        ' The third argument is passed as an empty string.
        DataSetSitio = daoConsultaSitio.ConsultarSitio(valorIdEstudio, valorIdEtapa, "")

        Dim dtSitios As New DataTable("Table")

        ' Merging copies the first result table's rows and schema into a table named "Table", so
        ' the DataMember set next matches that name.
        dtSitios.Merge(DataSetSitio.Tables(0))

        processingReport.DataMember = "Table"
        processingReport.DataSource = dtSitios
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
        Dim servicioConfiguracion As Configuracion.IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), Configuracion.IConfiguracionEmpresa)
        Dim daoConfiguracionEmpresa As New DaoEmpresa
        Dim Empresa As DataSet
        Empresa = daoConfiguracionEmpresa.LicenciaAdquirida()
        ' The label and the first row's nombreEmpresa are joined with a space; with a label "L"
        ' and a name "N" the result is "L N".
        Return My.Resources.Idioma.Licencia + " " & Empresa.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
