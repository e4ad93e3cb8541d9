' Builds a Telerik subreport that lists threats by site for one study. The constructor clears the
' data source, so data is loaded later in NeedDataSource. The IdEstudio and EjecutivooDetallado
' setters copy their values into report parameters. At processing time, NeedDataSource reads the
' IdEstudio parameter, queries the data access object, and binds the first result table. The
' shared functions return localized label text for the layout.
Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing

Imports System.Data
Imports Telerik.Reporting.Processing
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Partial Public Class SubreporteAmenazasPruebasCumplimiento
	Inherits Telerik.Reporting.Report
	Public Sub New()
		InitializeComponent()

		' Telerik raises NeedDataSource only when the report has no data source, so leaving it
		' empty makes the handler below run.
		Me.DataSource = Nothing
	End Sub


    Friend WithEvents PageHeaderSection1 As Telerik.Reporting.PageHeaderSection
    Friend WithEvents DetailSection1 As Telerik.Reporting.DetailSection
    Friend WithEvents TextBox6 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox7 As Telerik.Reporting.TextBox
    Friend WithEvents Group1 As Telerik.Reporting.Group
    Friend WithEvents GroupFooterSection1 As Telerik.Reporting.GroupFooterSection
    Friend WithEvents GroupHeaderSection1 As Telerik.Reporting.GroupHeaderSection
    Friend WithEvents TextBox1 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox3 As Telerik.Reporting.TextBox
    Friend WithEvents TextBox4 As Telerik.Reporting.TextBox
    Public Shared Function Amenazas(Optional ByVal Ejecutivo As String = "") As String
        Dim TxtAmenazasporSitio As String = ""
        ' Only the exact value "E" adds the "a) " prefix and uses the site test text; the empty
        ' default or any other value returns the general threats label.
        If Ejecutivo = "E" Then
            TxtAmenazasporSitio = "a) " & My.Resources.Idioma.ReporteSitioPrueba
        Else
            TxtAmenazasporSitio = My.Resources.Idioma.Amenazasobjetopruebas
        End If
        Return TxtAmenazasporSitio
    End Function
    Public Shared Function Id() As String
        Id = My.Resources.Idioma.Id
    End Function
    Public Shared Function descripcion() As String
        descripcion = My.Resources.Idioma.Descripcion
    End Function

    Private _idEstudio As Integer
    Public Property IdEstudio() As Integer
            Get
                Return _idEstudio
            End Get
            Set(ByVal value As Integer)
                ' The report parameter is set before the field, because NeedDataSource reads the
                ' parameter and never reads _idEstudio.
                InicializarEstudio(value)
                _idEstudio = value
            End Set
        End Property
    Protected Sub InicializarEstudio(ByVal IdEstudio As Integer)
        Me.ReportParameters("IdEstudio").Value = IdEstudio
    End Sub
    Private _ejecutivooDetallado As String
    Public Property EjecutivooDetallado() As String
        Get
            Return _ejecutivooDetallado
        End Get
        Set(ByVal value As String)
            InicializarEjecutivooDetallado(value)
            _ejecutivooDetallado = value
        End Set
    End Property
    Protected Sub InicializarEjecutivooDetallado(ByVal EjecutivooDetallado As String)
        Me.ReportParameters("EjecutivooDetallado").Value = EjecutivooDetallado
    End Sub

    Private Sub SubreporteAmenazasPruebasCumplimiento_NeedDataSource(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim strIdEstudio As String
        ' The parameter arrives as text and is converted with CInt below, so a non-numeric value
        ' throws there.
        strIdEstudio = processingReport.Parameters("IdEstudio").ToString()
        Dim dsAmenazas As DataSet
        Dim Table As DataTable

        Dim Daoauditoar As New audDaoEvaluacionCumplimiento
        dsAmenazas = Daoauditoar.AmenazasporSitio(CInt(strIdEstudio), "040406", "", "", "")

        Table = New DataTable("Table")
        ' Merge copies the schema and rows of only the first returned table into a table whose
        ' name matches the DataMember set next.
        Table.Merge(dsAmenazas.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = Table

    End Sub

End Class
