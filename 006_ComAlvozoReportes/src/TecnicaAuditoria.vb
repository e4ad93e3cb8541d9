' Builds a Telerik report that lists audit techniques for one company. Setting IdEmpresa writes
' the id into the report's IdEmpresa parameter and keeps it in a field. When the report is
' processed, the NeedDataSource handler reads that field, queries techniques for the three
' localized technique types and binds the resulting DataSet. The shared functions return localized
' labels and the company or license name for the report's text.
Imports System.Drawing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Modelo
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Resources

Partial Public Class TecnicaAuditoria
  Inherits Telerik.Reporting.Report

  ''' <summary>
  ''' Company id that the NeedDataSource handler reads; it stays 0 until IdEmpresa is set.
  ''' </summary>
  Dim _idEmpresa As Int32

#Region "Propiedades"

  Public Sub new()
    InitializeComponent()
    ' With no DataSource, Telerik raises NeedDataSource at processing time, and that is where the
    ' data gets loaded.
    Me.DataSource = Nothing
  End Sub

  Public Overloads Property IdEmpresa As Int32
    Get
      Return _idEmpresa
    End Get
    Set(ByVal value As Int32)
      ' The report parameter is updated before the field, so after a set both hold the same id.
      InicializarEmpresa(value)
      _idEmpresa = value
    End Set
  End Property

  Protected Sub InicializarEmpresa(ByVal IdEmpresa As Int32)
    Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
  End Sub

  Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Int32)
    'CONFIGURACION DE EMPRESA
    Dim _configEmp As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
    Dim dsEmpresa As DsEmpresa = _configEmp.CargarEmpresa(IdEmpresa)
    ' Reads the first company row; an empty table makes this index fail.
    Return dsEmpresa.TblEmpresa(0).nombreEmpresa
  End Function

#End Region

  Private Sub ReporteFuncionarios_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
    Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

    Dim obj As New AccesoDatosImpl.audConfiguracionAuditoria.DaoTecnicaAuditoria
    ' Techniques of all three types are requested, each matched by its localized name.
    Dim tipoTecnica As String() = {My.Resources.Idioma.Cumplimiento, My.Resources.Idioma.Sustantiva, My.Resources.Idioma.Doble}
    Dim ds As DataSet = obj.ListarTecnicaAuditoria(IdEmpresa, "", tipoTecnica)

    ' The data is bound to the processing instance passed as sender, not to the report definition.
    processingReport.DataSource = ds
  End Sub


  Public Shared Function Pagina() As String
    Return My.Resources.Idioma.Pagina
  End Function

  Public Shared Function NombreEmpresa() As String
    Return My.Resources.Idioma.NombreEmpresaShort
  End Function

  Public Shared Function Reporte() As String
    Return My.Resources.Idioma.TecnicaAuditoria
  End Function

  Public Shared Function Id() As String
    Return My.Resources.Idioma.Id
  End Function

  Public Shared Function TipoTecnica() As String
    Return My.Resources.Idioma.TipoTecnica
  End Function

  Public Shared Function Descripcion() As String
    Return My.Resources.Idioma.Descripcion
  End Function

  Public Shared Function Detalle() As String
    Return My.Resources.Idioma.DescripcionDetallada
  End Function

  Public Shared Function Modulo() As String
    Return My.Resources.Idioma.ModuloAuditoria
  End Function

  Public Shared Function ModuloDato() As String
    Return My.Resources.Idioma.ModuloParametrizacion
  End Function

  Public Shared Function FechaReporte() As String
    Return My.Resources.Idioma.FechaReporte
  End Function

  Public Shared Function Licencia() As String
    Dim _configEmp As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
    Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa()
    Dim dsLicencia As DataSet = daoEmpresa.LicenciaAdquirida()
    ' Appends the nombreEmpresa column of the first license row to the localized license label.
    Return My.Resources.Idioma.Licencia + " " & dsLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
  End Function


End Class
