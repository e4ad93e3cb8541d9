Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Catálogo de requerimientos del archivo permanente de un tipo de auditoría.
''' </summary>
Partial Public Class ReqArchivoPermanente
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' Clears DataSource after the designer setup. With no source set, Telerik raises
    ''' NeedDataSource at render time, and that is where the rows are loaded.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
    ''' <summary>
    ''' The setter copies the value into the "IdEmpresa" report parameter before storing it, so the
    ''' field and the parameter stay equal. A parameter with that name must be declared in the
    ''' report definition.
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

    Private _idTipoAuditoria As Integer
    ''' <summary>
    ''' This value reaches NeedDataSource as text through the "IdTipoAuditoria" parameter: 4 arrives
    ''' as "4", and 0 arrives as "0".
    ''' </summary>
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' Each shared caption function returns one localized string from the Idioma resources.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.ReporteRequerimientosArchivoPermanente
    End Function

    Public Shared Function TipoAuditoria() As String
        Return My.Resources.Idioma.TipoAuditoria
    End Function

    Public Shared Function Requerimiento() As String
        Return My.Resources.Idioma.RequerimientoArchivoPermanente
    End Function

    Public Shared Function Detalle() As String
        Return My.Resources.Idioma.Detalle
    End Function

    Private Sub ReqArchivoPermanente_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        ' Values are read from the processing instance passed as sender, which carries the
        ' parameters resolved for this rendering.
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        Dim IdTipoAuditoria As String = processingReport.Parameters("IdTipoAuditoria").ToString()

        Dim dao As New audDaoArchivoPermanente
        ' Sin estudio la página envía el tipo 0; el tipo vacío trae el catálogo de todos los tipos.
        Dim tipo As String = IdTipoAuditoria
        If tipo = "0" Then
            tipo = ""
        End If
        ' Example: "4" returns the requirements of that type, while "0", blanked above, returns
        ' every type's requirements.
        Dim ds As DataSet = dao.ConsultarRequerimientosArchivoPermanente(tipo)

        ' Merging the first result table into a new table named "Table" copies its schema and rows
        ' and fixes the name that DataMember points at. A result with no rows gives an empty
        ' report.
        Dim tabla As New DataTable("Table")
        tabla.Merge(ds.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = tabla
    End Sub

End Class
