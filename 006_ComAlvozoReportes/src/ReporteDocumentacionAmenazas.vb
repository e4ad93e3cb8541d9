Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos

''' <summary>
''' Amenazas del estudio con sus consecuencias para la organización y el beneficio en seguridad documentados.
''' </summary>
Partial Public Class ReporteDocumentacionAmenazas
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Data loading is deferred to NeedDataSource by leaving DataSource empty.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' The setter keeps the report parameter, which is what the handler reads, in step with
            ' the field.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
    End Property

    Protected Sub InicializarEmpresa(ByVal IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
        Get
            Return _idEstudio
        End Get
        Set(ByVal value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Title and the three column labels, taken from the localized resources.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteDocumentacionAmenazas
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function ConsecuenciasOrganizacion() As String
        Return My.Resources.Idioma.ConsecuenciasOrganizacion
    End Function

    Public Shared Function Beneficio() As String
        Return My.Resources.Idioma.Beneficio
    End Function

    Private Sub ReporteDocumentacionAmenazas_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Only the study parameter drives the query; it must convert with CInt or the handler
        ' throws.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim servicioDos As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' A single service call returns all threats of the study, and their documented
        ' consequences and benefits are read from the first table of the typed DsEstudioAmenaza.
        Dim ds As DsEstudioAmenaza = servicioDos.ConsultarAmenazasPorIdEstudio(CInt(IdEstudio))

        ' The first table is copied into a standalone "Table" so that the DataMember lookup finds
        ' it; no threats means no detail rows.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
