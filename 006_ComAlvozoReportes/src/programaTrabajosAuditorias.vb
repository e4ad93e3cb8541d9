Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Programa del plan interno: alcance, duración, costos, fechas y responsable de cada trabajo de auditoría de la empresa.
''' </summary>
Partial Public Class programaTrabajosAuditorias
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is cleared; NeedDataSource fills the report at render time.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter writes the "IdEmpresa" report parameter and then the field; the handler reads
    ''' only the parameter.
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

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _annoFiscal As Integer
    ''' <summary>
    ''' AnnoFiscal follows the same order. Like the company, it is read back as text and converted
    ''' with CInt, so a numeric year passes through unchanged.
    ''' </summary>
    Public Property AnnoFiscal() As Integer
        Get
            Return _annoFiscal
        End Get
        Set(ByVal value As Integer)
            InicializarAnnoFiscal(value)
            _annoFiscal = value
        End Set
    End Property

    Protected Sub InicializarAnnoFiscal(ByVal AnnoFiscal As Integer)
        Me.ReportParameters("AnnoFiscal").Value = AnnoFiscal
    End Sub

    ''' <summary>
    ''' Each shared function returns one Idioma resource string, for the title and the seven
    ''' headings that follow.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteProgramacionAuditoria
    End Function

    Public Shared Function TrabajoAuditoria() As String
        Return My.Resources.Idioma.TrabajoAuditoria
    End Function

    Public Shared Function Alcance() As String
        Return My.Resources.Idioma.Alcance
    End Function

    Public Shared Function Duracionestimada() As String
        Return My.Resources.Idioma.Duracionestimada
    End Function

    Public Shared Function Costos() As String
        Return My.Resources.Idioma.Costos
    End Function

    Public Shared Function FechaInicio() As String
        Return My.Resources.Idioma.FechaInicio
    End Function

    Public Shared Function FechaFin() As String
        Return My.Resources.Idioma.FechaFin
    End Function

    Public Shared Function Responsable() As String
        Return My.Resources.Idioma.Responsable
    End Function

    Private Sub programaTrabajosAuditorias_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Both values are text here and go back to Integer with CInt at the call. Non-numeric text
        ' throws InvalidCastException.
        Dim IdEmpresa As String = processingReport.Parameters("IdEmpresa").ToString()
        Dim AnnoFiscal As String = processingReport.Parameters("AnnoFiscal").ToString()

        ' Los trabajos del plan interno con sus responsables, como los lista GenerarPlan.
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ' The service is obtained through LocalizadorServicios rather than from a DAO created
        ' here. The company id fills both the first and the third argument, with the fiscal year
        ' between them, so company 3 and year Y give (3, Y, 3).
        Dim ds As DsTrabajoAudCandidato = servicio.ConsultarProgramacionVisitasPorProceso(CInt(IdEmpresa), CInt(AnnoFiscal), CInt(IdEmpresa))

        ' The first table of the typed DsTrabajoAudCandidato dataset is merged into a new "Table"
        ' that matches DataMember.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
