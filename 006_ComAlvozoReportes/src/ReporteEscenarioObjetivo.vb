' Builds a Telerik report of objective scenarios for one company and scenario type, and loads its
' rows only when the report is processed. Callers set IdEmpresa and IdTipoEscenario before
' processing, because the NeedDataSource handler reads both to query the data access layer. Shared
' functions return localized label text and look up company and license names.
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class ReporteEscenarioObjetivo

    Dim _idEmpresa As Integer
    Sub New()
        InitializeComponent()
        ' With DataSource left empty, Telerik raises NeedDataSource during processing, and the
        ' rows are loaded there with the current property values.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa As Integer

        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so after a set both hold the same
            ' company id.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set

    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Takes the first company row, so an id with no rows throws here instead of returning an
        ' empty name.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    Dim _idTipoEscenario As Integer

    Public Property IdTipoEscenario As Integer

        Get
            Return _idTipoEscenario
        End Get
        Set(ByVal value As Integer)
            _idTipoEscenario = value
        End Set

    End Property

    Private Sub ReporteEscenarioObjetivo_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim daoElementoSGR = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivo), IDaoEscenarioObjetivo)
        Dim dt = New DataTable("Table")
        ' Merging into an empty table copies the schema and rows of TblEscenarioObjetivo under the
        ' name Table, which the DataMember below must match.
        dt.Merge(daoElementoSGR.ConsultarEscenarioObjetivoPoridEmpresaAndidTipoEscenario(IdEmpresa, IdTipoEscenario).TblEscenarioObjetivo)
        processingReport.DataMember = "Table"
        processingReport.DataSource = dt

    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function r() As String
        Return My.Resources.Idioma.ReporteEscenarioObjetivo
    End Function

    Public Shared Function Escenario() As String
        Return My.Resources.Idioma.Escenario
    End Function

    Public Shared Function ObjetivoControl() As String
        Return My.Resources.Idioma.Objetivo
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloParametrizacion
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim configuracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)

        Dim dtosLicencia As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
        Dim ds As DataSet = dtosLicencia.LicenciaAdquirida()

        ' Joins the license label, a space and nombreEmpresa from the first row of the first
        ' table, and throws when that result has no rows.
        Return My.Resources.Idioma.Licencia + " " & ds.Tables(0).Rows(0)("nombreEmpresa")


    End Function


End Class
