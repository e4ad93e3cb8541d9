Imports System.Windows.Forms
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports System.Data
Imports System.Data.SqlClient
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Partial Public Class ReporteCategoriasriesgo
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' IDEmpresa del reporte
    ''' </summary>
    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Keeps the "IdEmpresa" parameter in step with the property so header expressions
            ' using Parameters.IdEmpresa show the same company that the data query uses.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' AnnoFiscal del reporte
    ''' </summary>
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' Same rule for "AnnoFiscal", which the header's PeriodoAnual expression reads.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property
    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    ''' <summary>
    ''' Called from a header expression, so it must stay Public Shared. It reads only row 0 and
    ''' fails if no company row is returned.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim configuracionEmpresa As IConfiguracionEmpresa = _
            LocalizadorServicios.ObtenerServicio( _
                LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = configuracionEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function

    ''' <summary>
    ''' Runs only because the constructor leaves DataSource as Nothing. The data is bound to the
    ''' processing instance in sender, not to this definition.
    ''' </summary>
    Private Sub ReporteCategoriasriesgo_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource

        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim srvConfiguracionSGR As IConfiguracionElementoSGR = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR), IConfiguracionElementoSGR)

        ' Reads the IdEmpresa property, not the report parameter, so the property must be set
        ' before rendering or the query runs with 0.
        Dim dsCategoriasRiesgo As DsCategoriaRiesgo = srvConfiguracionSGR.ConsultarCategorias(IdEmpresa)

        Dim table = New DataTable("Table")

        table.Merge(dsCategoriasRiesgo.TblCategoriaRiesgo)

        ' Must match the DataTable name given above, or the detail rows bind to nothing.
        processingReport.DataMember = "Table"

        processingReport.DataSource = table
    End Sub

    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim daoPlanAnual As audDaoPlanAnualAuditoria
        Dim srvPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio( _
                              LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)

        daoPlanAnual = New audDaoPlanAnualAuditoria()
        Dim ds As DataSet = daoPlanAnual.ConsultarAnnoFiscal(AnnoFiscal)

        ' Joins FechaInicio and FechaFin of the first row with "-", each in its default string
        ' form.
        Return ds.Tables(0).Rows(0).Item("FechaInicio") & "-" & ds.Tables(0).Rows(0).Item("FechaFin")
    End Function

    ''' <summary>
    ''' These Shared functions are called by name from designer expressions; renaming one breaks its
    ''' textbox.
    ''' </summary>
    Public Shared Function Modulo() As String
        Return My.Resources.Idioma.Modulo
    End Function

    Public Shared Function ModuloDato() As String
        Return My.Resources.Idioma.ModuloPlaneacionAnual
    End Function

    Public Shared Function FechaPlan() As String
        Return My.Resources.Idioma.FechaPlan
    End Function

    Public Shared Function FechaReporte() As String
        Return My.Resources.Idioma.FechaReporte
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function ReporteCategoriasRiesgo() As String
        Return My.Resources.Idioma.ReporteCategoriasRiesgo
    End Function

    Public Shared Function Categoria() As String
        Return My.Resources.Idioma.CategoriaRiesgo
    End Function

    Public Shared Function Licencia() As String
        Dim configuracionEmpresa As IConfiguracionEmpresa = _
          LocalizadorServicios.ObtenerServicio( _
              LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa As DataSet = daoEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia + " " & dsEmpresa.Tables(0).Rows(0).Item("nombreEmpresa")

    End Function

End Class
