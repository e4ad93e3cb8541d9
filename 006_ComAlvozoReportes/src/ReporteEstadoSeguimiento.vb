' Builds an audit follow-up status report for one company and fiscal year. Callers set IdEmpresa
' and AnnoFiscal, and each setter also writes the value into the matching report parameter. When
' the reporting engine raises NeedDataSource, the handler loads follow-up rows for those two
' values, turns single-letter status codes into localized text, and gives the processing report a
' copy of the table. The shared functions return localized captions, and company, fiscal-period
' and license text looked up through the data layer.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio

Partial Public Class ReporteEstadoSeguimiento
    Inherits Telerik.Reporting.Report
    Public Sub New()
        InitializeComponent()
        'La siguiente línea hace que el reporte sea independiente del origen datos.
        'Para encontrar otras maneras de conectar su reporte a los origen datos, consulte la documentación.
        Me.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The data handler reads this backing field through the property, not the report parameter.
    ''' </summary>
    Private _annoFiscal As Integer
    Public Property AnnoFiscal() As Integer
        Get
            Return Me._annoFiscal
        End Get
        Set(ByVal Value As Integer)
            ' The report parameter is written before the field, so the parameter and the value the
            ' data handler uses hold the same year.
            InicializarAnnoFiscal(Value)
            Me._annoFiscal = Value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return Me._idEmpresa
        End Get
        Set(ByVal Value As Integer)
            ' The report parameter is updated first, keeping it in step with the company the data
            ' handler queries.
            InicializarEmpresa(Value)
            Me._idEmpresa = Value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    ''' <summary>
    ''' Joins FechaInicio and FechaFin from the first row of the first table with a hyphen; with no
    ''' rows, the Rows(0) lookup throws.
    ''' </summary>
    Public Shared Function PeriodoAnual(ByVal AnnoFiscal As Integer)
        Dim servicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim daoAnnoFiscal As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim dataSetReporte As DataSet
        dataSetReporte = daoAnnoFiscal.ConsultarAnnoFiscal(AnnoFiscal)

        Return dataSetReporte.Tables(0).Rows(0)("FechaInicio") & "-" & dataSetReporte.Tables(0).Rows(0)("FechaFin")
    End Function

    ''' <summary>
    ''' Returns nombreEmpresa from the first TblEmpresa row loaded for the given company id.
    ''' </summary>
    Public Shared Function NombreEmpresaActual(ByVal IdEmpresa As Integer)
        Dim servicioEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsEmpresaActual As DsEmpresa = servicioEmpresa.CargarEmpresa(IdEmpresa)
        Return dsEmpresaActual.TblEmpresa(0).nombreEmpresa
    End Function


    ''' <summary>
    ''' Runs when the engine needs data, so IdEmpresa and AnnoFiscal must be set before rendering.
    ''' </summary>
    Private Sub TrabajoAuditoria_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)

        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim seguimiento As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoSeguimiento
        Dim dsReporteEstadoSeguimiento As DsSeguimiento = seguimiento.ReporteEstadoSeguimientos(IdEmpresa, AnnoFiscal, "")

        Dim seguimientoRow As DsSeguimiento.TblSeguimientoRow
        ' Each check reads the current value, so a row mapped by an earlier check is compared
        ' again as localized text; Trim lets padded codes match, so "E " becomes the E resource
        ' text, and codes other than I, E, T, C and A are left as stored.
        For Each seguimientoRow In dsReporteEstadoSeguimiento.TblSeguimiento
            If Trim(seguimientoRow.estado) = "I" Then
                seguimientoRow.estado = My.Resources.Idioma.I
            End If
            If Trim(seguimientoRow.estado) = "E" Then
                seguimientoRow.estado = My.Resources.Idioma.E
            End If

            If Trim(seguimientoRow.estado) = "T" Then
                seguimientoRow.estado = My.Resources.Idioma.T
            End If

            If Trim(seguimientoRow.estado) = "C" Then
                seguimientoRow.estado = My.Resources.Idioma.C
            End If

            If Trim(seguimientoRow.estado) = "A" Then
                seguimientoRow.estado = My.Resources.Idioma.A
            End If
        Next

        ' Merge copies the schema and rows into a new table named "Table", the name that
        ' DataMember is set to on the next lines.
        Dim table = New DataTable("Table")
        table.Merge(dsReporteEstadoSeguimiento.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = table

    End Sub

    ''' <summary>
    ''' These shared functions each return one localized caption from the Idioma resources.
    ''' </summary>
    Public Shared Function Pagina() As String
        Return My.Resources.Idioma.Pagina
    End Function

    Public Shared Function NombreEmpresa() As String
        Return My.Resources.Idioma.NombreEmpresaShort
    End Function

    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function TrabajoAuditoria() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    Public Shared Function PorcentajeAvance() As String
        Return My.Resources.Idioma.PorcentajeAvance
    End Function

    Public Shared Function Descripcion() As String
        Return My.Resources.Idioma.Descripcion
    End Function

    Public Shared Function Comentarios() As String
        Return My.Resources.Idioma.Comentarios
    End Function

    Public Shared Function Estado() As String
        Return My.Resources.Idioma.Estado
    End Function

    ''' <summary>
    ''' Returns the ReporteResumenSeguimiento resource text, not a resource named after this
    ''' function.
    ''' </summary>
    Public Shared Function ReporteseguimientoTrabajosAuditoria() As String
        Return My.Resources.Idioma.ReporteResumenSeguimiento
    End Function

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

    ''' <summary>
    ''' Adds a space and the nombreEmpresa value from the first row of LicenciaAdquirida to the
    ''' localized Licencia label.
    ''' </summary>
    Public Shared Function Licencia() As String
        Dim servicioEmpresa As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim fechasAuditoriaEmpresa As New AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim dataSetLicencia As DataSet = fechasAuditoriaEmpresa.LicenciaAdquirida()
        Return My.Resources.Idioma.Licencia & " " & dataSetLicencia.Tables(0).Rows(0).Item("nombreEmpresa")
    End Function
End Class
