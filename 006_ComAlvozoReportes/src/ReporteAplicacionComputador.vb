' Defines a Telerik report that lists computer applications, fetching its rows through
' DaoAplicacionComputador only when the report engine raises NeedDataSource. Setting IdEmpresa
' both stores the value and copies it into the report parameter of the same name. Shared functions
' supply localized label text from the Idioma resources, along with the current company's name and
' the licence text.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class ReporteAplicacionComputador
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Get/Set data object
    ''' </summary>
    Dim _idEmpresa As Integer

    ''' <summary>
    ''' The setter writes the report parameter before the backing field, so both hold the same id
    ''' once it returns.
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
    ''' <summary>
    ''' Looks the parameter up by the name "IdEmpresa", so the report must define a parameter with
    ''' exactly that name.
    ''' </summary>
    Protected Sub InicializarEmpresa(ByVal idEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = idEmpresa
    End Sub
    ''' <summary>
    ''' The sender is the processing instance of the report, so the data is bound there and the
    ''' report definition stays unchanged.
    ''' </summary>
    Private Sub ReporteEmpresas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Processing.Report)

        Dim daoAplicacionComputador As New DaoAplicacionComputador() ''Puede pasarle un parametro textSearch
        Dim infoAplicacionComputador As System.Data.DataSet = daoAplicacionComputador.ListarAplicacionComputador("")

        ' "Table" is the default name a DataSet gives its first filled table, matching the
        ' Tables(0) bound below.
        processingReport.DataMember = "Table"
        processingReport.DataSource = infoAplicacionComputador.Tables(0)
    End Sub

    ''' <summary>
    ''' Runs the same query as NeedDataSource with an empty search text, so callers can check
    ''' whether rows exist before rendering.
    ''' </summary>
    Public Shared Function ExisteInfo()
        Dim daoAplicacionComputador As New DaoAplicacionComputador() ''Puede pasarle un parametro textSearch
        Dim infoAplicacionComputador As System.Data.DataSet = daoAplicacionComputador.ListarAplicacionComputador("")

        If (infoAplicacionComputador.Tables(0).Rows.Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' This function and the similar ones below each return one localized string from the Idioma
    ''' resources.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    ''' <summary>
    ''' Assumes the loaded company table has at least one row, because it reads the name from the
    ''' first row.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa
        Dim ds As DsEmpresa

        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        ds = servicio.CargarEmpresa(IdEmpresa)
        Return ds.TblEmpresa.Item(0).nombreEmpresa
    End Function

    Public Shared Function IdAplicacionComputador() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreAplicativo() As String
        Return My.Resources.Idioma.NombreAplicativo
    End Function

    Public Shared Function ObjetivoAplicacion() As String
        Return My.Resources.Idioma.ObjetivoAplicacion
    End Function

    Public Shared Function TipoProcesamiento() As String
        Return My.Resources.Idioma.TipoProcesamiento
    End Function

    Public Shared Function DatosAplicativo() As String
        Return My.Resources.Idioma.DatosAplicativo
    End Function

    Public Shared Function m() As String
        Return My.Resources.Idioma.ReporteAplicacionComputador
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloParametrizacionporempresa
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function
    ''' <summary>
    ''' Builds the licence text from the Licencia resource, a space, and the nombreEmpresa column of
    ''' the first row returned by LicenciaAdquirida.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicio As IConfiguracionEmpresa
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim daoEmpresa As New DaoEmpresa()
        Dim empresa As System.Data.DataSet = daoEmpresa.LicenciaAdquirida()
        Dim textoLicencia = My.Resources.Idioma.Licencia & " " & empresa.Tables(0).Rows(0).Item("nombreEmpresa")

        Return textoLicencia
    End Function

End Class
