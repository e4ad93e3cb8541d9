' Partial Telerik report whose three identifier properties each keep their value in a backing
' field and copy it into the report parameter of the same name, so setting a property sets that
' parameter.
Imports Telerik.Reporting
Partial Public Class InFormeControInternoEjecutivo
    Inherits Telerik.Reporting.Report
    Private _idEtapa As String
    Private _idEstudio As Integer
    Private _idEmpresa As Integer
    Public Sub New()
        InitializeComponent()
        ' Clears any data source that InitializeComponent may have set, since it runs first.
        Me.DataSource = Nothing
    End Sub
	Public Property IdEtapa() As String
		Get
			Return _idEtapa
		End Get
		Set(value As String)
			Me.InicializarEtapa(value)
			_idEtapa = value
		End Set
	End Property
	Protected Sub InicializarEtapa(IdEtapa As String)
		' The name must match a parameter defined on the report; IdEstudio and IdEmpresa follow
		' the same pattern.
		Me.ReportParameters("IdEtapa").Value = IdEtapa
	End Sub
    Public Property IdEstudio() As Integer
		Get
			Return _idEstudio
		End Get
		Set(value As Integer)
			Me.InicializarEstudio(value)
			_idEstudio = value
		End Set
	End Property
	Protected Sub InicializarEstudio(IdEstudio As Integer)
		Me.ReportParameters("IdEstudio").Value = IdEstudio
	End Sub
    Public Property IdEmpresa() As Integer
		Get
			Return _idEmpresa
		End Get
		Set(value As Integer)
			Me.InicializarEmpresa(value)
			_idEmpresa = value
		End Set
	End Property
	Protected Sub InicializarEmpresa(IdEmpresa As Integer)
		Me.ReportParameters("IdEmpresa").Value = IdEmpresa
	End Sub
End Class
