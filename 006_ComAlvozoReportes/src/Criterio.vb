' Defines a Telerik report that lists criteria questions for one company. Setting IdEmpresa stores
' the id and also writes it into the report's "IdEmpresa" parameter. When the report asks for
' data, the NeedDataSource handler loads that company's questions through the criteria DAO and
' binds them to the processing instance. The shared functions return localized resource text and,
' for two of them, names read from the data layer.
Imports Com.Alvozo.AccesoDatos.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion


Public Class Criterio

#Region "Campos"

    Private _idEmpresa As Integer
    Private _idEstudio As Integer


#End Region
#Region "Constructor"
    Public Sub New()
        Me.InitializeComponent()

        ' Clearing DataSource lets Telerik raise NeedDataSource during processing, because it
        ' fires only while no data source is set.
        Me.DataSource = Nothing
    End Sub

#End Region

#Region "Propiedades"

    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, which keeps the parameter and the
            ' property in step.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property


    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        ' Only the first row of TblEmpresa is read, so an id that returns no row fails on the
        ' index.
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function ReporteCaracteristica() As String
        Return My.Resources.Idioma.CuestionarioCriterio
    End Function

    Public Shared Function Caracteristica() As String
        Return My.Resources.Idioma.Caracteristica
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Criterio() As String
        Return My.Resources.Idioma.CriterioCobit
    End Function

    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            _idEstudio = value
        End Set
    End Property

#End Region
#Region "Eventos"

    Private Sub Criterio_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the runtime report instance, and the data must be bound to it rather than
        ' to this definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim daoCriterio As IaudDaoCriterioCobit = New audDaoCriterioCobit()
        ' The query depends on IdEmpresa, so that property must be set before the report is
        ' processed.
        Dim dsCriterio As DataSet = daoCriterio.ConsultarPreguntaCobit("", "", IdEmpresa)
        Dim dtCriterio As New DataTable("Table")
        ' Merge copies the schema and rows of the first result table into a table named "Table",
        ' which matches the DataMember set next.
        dtCriterio.Merge(dsCriterio.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = dtCriterio
    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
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
        Dim configuracionEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New DaoEmpresa()
        Dim dsLicencia As DataSet = daoEmpresa.LicenciaAdquirida()
        ' Joins the localized label, a space and the nombreEmpresa column from the first row of
        ' the license query.
        Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0)("nombreEmpresa")
    End Function


#End Region

End Class
