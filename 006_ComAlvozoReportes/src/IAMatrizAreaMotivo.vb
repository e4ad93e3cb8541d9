' Defines a Telerik report of areas and reasons for one study. The IdEmpresa, IdEstudio and
' IdEstudioArea properties each write their value into the report parameter of the same name
' before storing it in a field. When the report is rendered, NeedDataSource reads IdEstudio and
' IdEstudioArea back from the processing report's parameters, clears indexed text items and binds
' the first table from the audit query. Shared functions return the company name and localized
' resource strings.
Imports Com.Alvozo.AccesoDatosImpl.audEtapaSiete
Imports Telerik.Reporting.Processing
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Telerik.Reporting.Charting
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Partial Public Class IAMatrizAreaMotivo
    Inherits Telerik.Reporting.Report
    Private _idEmpresa As Integer
    Private _idEstudio As Integer
    Private _IdEstudioArea As String
    Public Sub New()
        InitializeComponent()
        Me.DataSource = Nothing
        ' Only the field is set here. The IdEmpresa report parameter stays unassigned until the
        ' property setter runs.
        _idEmpresa = 5
    End Sub
    Public Property IdEmpresa As Integer
        Set(value As Integer)
            ' The report parameter is written before the field. The parameter must already exist
            ' in the report definition, or the lookup by name fails.
            InicializarEmpresa(value)
            _idEmpresa = value
        End Set
        Get
            Return _idEmpresa
        End Get
    End Property
    Protected Sub InicializarEmpresa(IdEmpresa As Integer)
        Me.ReportParameters("IdEmpresa").Value = IdEmpresa
    End Sub
    Public Property IdEstudio As Integer
        Set(value As Integer)
            InicializarEstudio(value)
            _idEstudio = value
        End Set
        Get
            Return _idEstudio
        End Get
    End Property
    Protected Sub InicializarEstudio(IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Public Property IdEstudioArea As String
        Set(value As String)
            InicializarEstudioArea(value)
            _IdEstudioArea = value
        End Set
        Get
            Return _IdEstudioArea
        End Get
    End Property
    Protected Sub InicializarEstudioArea(IdEstudioArea As String)
        Me.ReportParameters("IdEstudioArea").Value = IdEstudioArea
    End Sub
    Public Shared Function NombreEmpresaActual(IdEmpresa As Integer)
        Dim configuracion As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresas As DsEmpresa = configuracion.CargarEmpresa(IdEmpresa)
        ' Takes the name from the first row only. If no company row comes back, indexing row 0
        ' throws.
        Return empresas.TblEmpresa.Item(0).nombreEmpresa
    End Function
    Public Shared Function Resumen() As String
        Return My.Resources.Idioma.ReporteMatrizAreaMotivo
    End Function
    Public Shared Function Motivo() As String
        Return My.Resources.Idioma.Motivo
    End Function
    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function
    Public Shared Function Porcentaje() As String
        Return My.Resources.Idioma.Porcentaje
    End Function
    Public Shared Function Cantidad() As String
        Return My.Resources.Idioma.Cantidad
    End Function
    Private Sub Matriz_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.NeedDataSource
        Dim processingReport = CType(sender, Telerik.Reporting.Processing.Report)
        ' Values are read from the processing parameters, not the fields, so this path only sees
        ' values set through the properties.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        Dim IdEstudioArea As String = processingReport.Parameters("IdEstudioArea").ToString

        ' Tries keys with suffixes 0 through 20 in all three sections. Errors are swallowed so the
        ' loop continues past any failing removal.
        For i = 0 To 20
            Try
                Me.ReportHeaderSection1.Items.RemoveByKey("txtNombreArea" + CStr(i))
                Me.DetailSection1.Items.RemoveByKey("txtArea" + CStr(i))
                Me.PageFooterSection1.Items.RemoveByKey("txtResumen" + CStr(i))
            Catch ex As Exception
            End Try
        Next
        Dim dao As New audDaoInformeAuditoria
        Dim ds As DataSet = dao.MatrizAreaSitioMotivo(CInt(IdEstudio), IdEstudioArea)
        ' With no rows, the report is left without a data source.
        If (ds.Tables.Item(0).Rows.Count = 0) Then
            Exit Sub
        Else
            ' The first result table is copied into a table named "Table", so the DataMember of
            ' "Table" matches whatever name the query gave it.
            Dim dtVacio As DataTable = New DataTable("Table")
            dtVacio.Merge(ds.Tables.Item(0))
            processingReport.DataMember = "Table"
            processingReport.DataSource = dtVacio
        End If
    End Sub

End Class
