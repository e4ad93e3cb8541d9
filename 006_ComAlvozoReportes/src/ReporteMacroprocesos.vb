' Defines a Telerik report listing the macroprocesses of one company. Setting IdEmpresa writes the
' id both to the report parameter and to the backing field. When the report is processed, the
' NeedDataSource handler queries macroprocesses for that id and binds them as the report's data.
' Shared functions return localized label text, the company name and a licence line.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Partial Public Class ReporteMacroprocesos
    Public Sub New()
        InitializeComponent()
        ' With no design-time data source, Telerik raises NeedDataSource, where the data is
        ' actually loaded.
        Me.DataSource = Nothing
    End Sub

    Public Property IdEmpresa As Integer
        Get
            Return _idEmpresa
        End Get
        Set(value As Integer)
            ' The report parameter is updated before the backing field, so both agree once the
            ' setter returns.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer) As Object
        Dim configuracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dataset As DsEmpresa = configuracion.CargarEmpresa(IdEmpresa)
        ' Only the first row's name is returned, so an empty company table raises an error here.
        Return dataset.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' IdEmpresa must be set before rendering because the query reads it, and the data is bound to
    ''' the processing instance passed as sender.
    ''' </summary>
    Private Sub ReporteMacroprocesos_NeedDataSource(sender As Object, e As EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim macroproceso As AccesoDatos.ConfiguracionEmpresa.IDaoMacroproceso = AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoMacroproceso)
        Dim MacroprocesoTable = New DataTable("Table")
        ' Merge copies the macroprocess rows into a table named "Table", matching the DataMember
        ' set next.
        MacroprocesoTable.Merge(macroproceso.ConsultarMacroprocesosPoridEmpresa(Me.IdEmpresa).TblMacroproceso)
        processingReport.DataMember = "Table"
        processingReport.DataSource = MacroprocesoTable
    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreMacroproceso() As String
        Return My.Resources.Idioma.NombreMacroproceso
    End Function

    Public Shared Function v() As String
        Return My.Resources.Idioma.ReporteMacroprocesos
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Tipo() As String
        Return My.Resources.Idioma.Tipo
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.Parametrizacion
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function


    Public Shared Function Licencia() As String
        Dim configuracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim laLicencia As AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa = New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa

        Dim result As DataSet
        result = laLicencia.LicenciaAdquirida()

        ' Takes the company name from the first row of the first table and appends it to the
        ' licence label after a space.
        Return My.Resources.Idioma.Licencia & " " & result.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
