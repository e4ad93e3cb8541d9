' A Telerik report whose rows come from the COBIT criteria that the audit service returns for one
' company id, loaded when the report asks for data rather than at construction. Setting IdEmpresa
' stores the id and copies it into the report's "IdEmpresa" parameter, and the data handler reads
' that same property. Shared functions return localized label text from resources, the company
' name for a given id, and a license caption.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Partial Public Class CaracteristicaInformacion
    Inherits Telerik.Reporting.Report

    Private _idEmpresa, _idEstudio As Integer

    Public Sub New()
        InitializeComponent()
        ' Leaving DataSource empty makes Telerik raise NeedDataSource, so the data is always
        ' loaded by the handler below.
        DataSource = Nothing
    End Sub

    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The parameter is written before the field, so it needs a parameter named "IdEmpresa"
            ' already defined on the report.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As Object
        Dim configuracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim r As LogicaNegocio.DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        ' The name is read from the first row, so the lookup needs at least one company row.
        Return r.TblEmpresa(0).nombreEmpresa
    End Function


    Public Property IdEstudio As Integer
        Get
            Return _idEstudio
        End Get
        Set(value As Integer)
            _idEstudio = value
        End Set
    End Property

    Private Sub CaracteristicaInformacion_NeedDataSource(sender As Object, e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing-time report instance, and the data is bound to it rather
        ' than to this definition.
        Dim report = DirectCast(sender, Telerik.Reporting.Processing.Report)

        ' Crear una instacia del servicio de Auditoria
        Dim configuracionAuditoria As LogicaNegocio.audConfiguracion.IaudConfiguracionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audConfiguracionAuditoria)
        'Obtener el CriterioCobit
        Dim r As LogicaNegocio.DsCriterioCobit = configuracionAuditoria.ConsultarCriterioCobitPorId(IdEmpresa, "")

        ' Merge copies the first result table's schema and rows into a new table named "Table",
        ' which is the name DataMember points to below.
        Dim table = New DataTable("Table")
        table.Merge(r.Tables.Item(0))
        report.DataMember = "Table"
        report.DataSource = table
    End Sub


    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteCaracteristica() As String
        Return My.Resources.Idioma.CaracteristicaInformacion
    End Function

    Public Shared Function Caracteristica() As String
        Return My.Resources.Idioma.Caracteristica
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
        Dim configuracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim r As DataSet = daoEmpresa.LicenciaAdquirida()
        ' The caption is built from the "nombreEmpresa" column of the first row of the first table
        ' returned by LicenciaAdquirida.
        Return My.Resources.Idioma.Licencia & " " & r.Tables.Item(0).Rows(0)("nombreEmpresa")
    End Function
End Class
