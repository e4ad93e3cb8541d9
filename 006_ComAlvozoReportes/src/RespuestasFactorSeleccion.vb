' Builds a report listing the risk factors that have answers for one audit type, company and
' fiscal year, and labels each factor as a single-answer or multiple-answer factor. Three integer
' properties hold the filters: each setter copies its value into the report parameter of the same
' name and keeps it in a field. The NeedDataSource handler reads those fields, so they must be set
' before the report is processed. The shared functions return localized label text from resources,
' or header values such as the company name, the fiscal period, the audit type name and a license
' line.
Imports System
Imports System.ComponentModel
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Processing
Imports System.Data
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Resources
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio

Partial Public Class RespuestasFactorSeleccion
    Inherits Telerik.Reporting.Report
    ''' <summary>
    ''' Leaving DataSource as Nothing lets Telerik raise NeedDataSource, which supplies the rows at
    ''' processing time.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        'NOTE: You can set a data source from the Designer.
        '1. Click on the white space in the report's design area to select the report. 
        '2. In the Properties Window click on the ellipses (...) button next to the DataSource property. 
        '3. In the Report Data Source Dialog box you can view the existing data sources as well as add new ones.
        'NOTE: When binding controls in your report to data sources, it is good practice to keep the report's DataSource set to null.
        Me.DataSource = Nothing
    End Sub

    Private _annoFiscal As Integer
    Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            ' The value goes to the "AnnoFiscal" report parameter before it is stored, so the
            ' parameter and the field always hold the same number.
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property
    Protected Sub InicializarAnnoFiscal(AnnoFiscal As Integer)
        Me.ReportParameters.Item("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer
    Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Same pattern as AnnoFiscal: the "IdEmpresa" parameter is updated, then the field
            ' that the data query reads.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters.Item("IdEmpresa").Value = IdEmpresa
    End Sub
    Private _idTipoAuditoria As Integer
    Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' The stored value is later passed as the first filter argument of the factor query.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property
    Protected Sub InicializarTipoAuditoria(IdTipoAuditoria As Integer)
        Me.ReportParameters.Item("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' There is no declared return type, so the result is Object. It reads nombreEmpresa from the
    ''' first TblEmpresa row, so the company must exist.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim dsEmpresa As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresa.TblEmpresa(0).nombreEmpresa
    End Function
    Public Shared Function PeriodoAnual(AnnoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoPlaneacionAnual As audDaoPlanAnualAuditoria = New audDaoPlanAnualAuditoria
        Dim dtoPlaneacionAnual As DataSet = daoPlaneacionAnual.ConsultarAnnoFiscal(AnnoFiscal)
        ' Joins the first row's FechaInicio and FechaFin with a hyphen, using & string conversion.
        ' For example, start value S and end value E give "S-E".
        Return dtoPlaneacionAnual.Tables(0).Rows(0)("FechaInicio") & "-" & dtoPlaneacionAnual.Tables(0).Rows(0)("FechaFin")
    End Function

    Public Shared Function NombreTipoAuditoria(IdTipoAuditoria As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dtTipoAud As DsTiposAuditoria = servicio.ConsultarTiposAuditoria(IdTipoAuditoria)
        ' Takes NombreAuditoria from the first row of the returned TipoAuditoria table.
        Return dtTipoAud.TipoAuditoria(0).NombreAuditoria
    End Function

    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function Factor() As String
        Return My.Resources.Idioma.Factor
    End Function

    Public Shared Function TipoRespuesta() As String
        Return My.Resources.Idioma.TipoRespuesta
    End Function

    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function ReporteRespuestasFactor() As String
        Return My.Resources.Idioma.ReporteRespuestasFactorSeleccionado
    End Function

    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' The sender is the processing instance of the report, so the data is set on it rather
        ' than on this definition object.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim factores As DsFactorRiesgo = servicio.ConsultarFactoresRiesgoQueTienenRespestaPorEmpresaSeleccion(Me.IdTipoAuditoria, Me.IdEmpresa, Me.AnnoFiscal)
        For Each rowFactor As DsFactorRiesgo.TblFactorRiesgoRow In factores.TblFactorRiesgo
            ' Fills tiporta for display: the lblUnica text when unicaRespuesta is true, otherwise
            ' lblMultiple.
            If rowFactor.unicaRespuesta Then
                rowFactor.tiporta = String.Format(My.Resources.Idioma.lblUnica)
            Else
                rowFactor.tiporta = String.Format(My.Resources.Idioma.lblMultiple)
            End If
        Next
        ' Merge copies the rows and schema, including the tiporta values just written, into a
        ' table named "Table". That name must match the DataMember set below.
        Dim dt = New DataTable("Table")
        dt.Merge(factores.TblFactorRiesgo)

        processingReport.DataMember = "Table"
        processingReport.DataSource = dt
    End Sub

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

    Public Shared Function Licencia() As String
        Dim servicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim daoEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dsEmpresa As DataSet = daoEmpresa.LicenciaAdquirida()
        ' Produces the Licencia resource text, a space, and then nombreEmpresa from the first row
        ' returned by LicenciaAdquirida.
        Return (My.Resources.Idioma.Licencia + " ") & (dsEmpresa.Tables(0).Rows(0)("nombreEmpresa"))
    End Function
End Class
