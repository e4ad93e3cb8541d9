Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos

''' <summary>
''' Amenazas del estudio por agente generador y segmento, con el total de amenazas de cada segmento.
''' </summary>
Partial Public Class ReporteAmenazaSegmento
    Inherits Telerik.Reporting.Report

    Public Sub New()
        InitializeComponent()

        ' Leaving DataSource unset makes Telerik raise NeedDataSource, where the segment data is
        ' loaded.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    Public Property IdEmpresa() As Integer
        Get
            Return _idEmpresa
        End Get
        Set(ByVal value As Integer)
            ' Writes the IdEmpresa report parameter first, then stores the value in the backing
            ' field.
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
            ' Writes the IdEstudio report parameter, which is the value the data handler reads
            ' from the processing report.
            InicializarEstudio(value)
            _idEstudio = value
        End Set
    End Property

    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub

    ''' <summary>
    ''' Shared user functions for report expressions. They return the localized title and the
    ''' captions for agent, segment, threat and total.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteAmenazasSegmento
    End Function

    Public Shared Function Agente() As String
        Return My.Resources.Idioma.Agente
    End Function

    Public Shared Function Segmento() As String
        Return My.Resources.Idioma.Segmento
    End Function

    Public Shared Function Amenaza() As String
        Return My.Resources.Idioma.Amenaza
    End Function

    Public Shared Function TotalAmenazas() As String
        Return My.Resources.Idioma.TotalAmenazas
    End Function

    Private Sub ReporteAmenazaSegmento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' The study id is read as text from the processing report and converted with CInt for the
        ' DAO. A non-numeric value raises an exception.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString()

        Dim dao As New DaoEstudioAmenaza
        ' The DAO's ReporteAmenazaSegmento returns the rows already shaped. This handler adds
        ' nothing but the binding.
        Dim ds As DataSet = dao.ReporteAmenazaSegmento(CInt(IdEstudio))

        Dim tabla As New DataTable("Table")
        ' The first result table is copied into a new table named Table, the name DataMember
        ' points at.
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
