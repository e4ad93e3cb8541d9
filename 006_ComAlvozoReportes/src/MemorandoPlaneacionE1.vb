Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

''' <summary>
''' Memorando de planeación de la etapa 1: objetivos de auditoría, escenarios, puntos de interés y responsables asignados del estudio.
''' </summary>
Partial Public Class MemorandoPlaneacionE1
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' InitializeComponent creates the IdEmpresa, IdEstudio and IdTipoAuditoria parameters that the
    ''' setters below write by name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' No data is bound to the report itself; its content depends on the parameters set through
        ' the properties.
        Me.DataSource = Nothing
    End Sub

    Private _idEmpresa As Integer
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
    ''' The audit type is stored as an Integer and written into its report parameter exactly as
    ''' given.
    ''' </summary>
    Public Property IdTipoAuditoria() As Integer
        Get
            Return _idTipoAuditoria
        End Get
        Set(ByVal value As Integer)
            ' The report parameter is written before the field, so a failing lookup of the
            ' parameter name leaves the field unchanged.
            InicializarTipoAuditoria(value)
            _idTipoAuditoria = value
        End Set
    End Property

    Protected Sub InicializarTipoAuditoria(ByVal IdTipoAuditoria As Integer)
        Me.ReportParameters("IdTipoAuditoria").Value = IdTipoAuditoria
    End Sub

    ''' <summary>
    ''' Shared so report expressions can call it for the localized memo title.
    ''' </summary>
    Public Shared Function Titulo() As String
        Return My.Resources.Idioma.MemorandoPlaneacionAuditoria
    End Function

End Class
