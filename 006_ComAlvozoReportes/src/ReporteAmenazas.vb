' Builds a report listing the threats registered for one company. Setting IdEmpresa stores the id
' and copies it into the "IdEmpresa" report parameter. When the report is rendered, NeedDataSource
' uses that id to load the threats through the service locator and binds them to the processing
' instance. The shared functions return localized resource strings, the current company's name,
' and the licensed company's name.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class ReporteAmenazas
    Inherits Telerik.Reporting.Report

    Private Sub ReporteAmenazas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The data is bound to the processing instance in sender, not to the report definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim cecSGR As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dtsAmenazas = cecSGR.ConsultarAmenazas(IdEmpresa)

        Dim myDataTable As New DataTable("Table")
        ' Merge copies the rows and schema of TblAmenaza into a fresh table named "Table".
        myDataTable.Merge(dtsAmenazas.TblAmenaza)
        processingReport.DataSource = myDataTable
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Telerik raises NeedDataSource only when DataSource is Nothing, so clearing it here makes
        ' the handler run.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer

    Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is updated before the field, so both hold the new id once the
            ' setter returns.
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        ' Se crea el objeto 
        Dim cecEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dtsEmpresa = cecEmpresa.CargarEmpresa(IdEmpresa)
        ' The name comes from the first row of TblEmpresa, so an id with no row throws here.
        Return dtsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function ReporteAmenazas() As String
        Return My.Resources.Idioma.ReporteAmenazas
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
        Dim cecEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa As DataSet = daoEmpresa.LicenciaAdquirida()
        ' Appends the company name from the first row of the first returned table after the
        ' localized label, separated by one space.
        Return My.Resources.Idioma.Licencia & " " & dsEmpresa.Tables(0).Rows(0)("nombreEmpresa")
    End Function

End Class
