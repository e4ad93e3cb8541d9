' Builds a Telerik report of the access entries for one user profile. Setting IdEmpresa or
' IdPerfil writes the value into the report parameter of the same name and into a backing field.
' When the report needs data, it loads a DataSet for the stored profile id through SiteMapDao and
' binds a copy of its first table to the processing report. The shared functions return localized
' resource text and company names looked up through the service locator or DaoEmpresa.
Imports System.Data
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.Core.Seguridad
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa

Partial Public Class ReporteUsuarioPerfil
    Inherits Telerik.Reporting.Report

    Private _idEmpresa As Integer
    Private _idPerfil As Integer

    Public Sub New()
        ' Clearing DataSource leaves the report with no data bound, so the data has to come from
        ' the NeedDataSource handler below.
        Me.InitializeComponent()
        MyBase.DataSource = Nothing
    End Sub

    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Assumes the report definition declares a parameter named IdEmpresa; the parameter is
            ' written before the backing field.
            InicializarEmpresa(value)
            Me._idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)

        Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub

    Public Property IdPerfil() As Integer
        Get
            Return Me._idPerfil
        End Get
        Set(ByVal value As Integer)
            InicializarPerfil(value)
            Me._idPerfil = value
        End Set
    End Property

    Protected Sub InicializarPerfil(ByVal IdPerfil As Integer)

        Me.ReportParameters.Item("IdPerfil").Value = IdPerfil
    End Sub

    Private Sub ReportePerfil_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource

        ' The table is bound to this processing instance passed as sender, not to the report
        ' definition.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim siteMapDao As New Core.Seguridad.Dao.SiteMapDao()
        ' The profile id is passed as text, so 7 becomes "7"; this reads IdPerfil, so that
        ' property must be set before rendering.
        Dim dsPerfilAcceso As DataSet = siteMapDao.PerfilAcceso(CStr(Me.IdPerfil))
        Dim tabla As New DataTable("Table")
        ' Merge copies the columns and rows of the first returned table into a new table named
        ' Table.
        tabla.Merge(dsPerfilAcceso.Tables(0))
        processingReport.DataSource = tabla
    End Sub

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer) As String
        Dim cfgEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmp As DsEmpresa = cfgEmpresa.CargarEmpresa(IdEmpresa)
        ' Reads the name from the first row of TblEmpresa for the given company id.
        Return dsEmp.TblEmpresa(0).nombreEmpresa
    End Function

    Public Shared Function ReportePerfil() As String
        Return My.Resources.Idioma.perfilUsuario
    End Function

    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function Perfil() As String
        Return My.Resources.Idioma.Perfil
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloParametrizacion
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Licencia() As String
        Dim cfgEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim _daoEmpresa As DaoEmpresa = New DaoEmpresa()
        Dim dataDoc As DataSet = _daoEmpresa.LicenciaAdquirida
        ' Joins the Licencia resource text, a space, and the nombreEmpresa column of the first row
        ' of LicenciaAdquirida.
        Return My.Resources.Idioma.Licencia + " " & dataDoc.Tables(0).Rows(0)("nombreEmpresa")
    End Function
End Class
