Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' a) Resultado de las pruebas en el informe de auditoría para un sitio de prueba (IdSitio), con sus promedios por amenaza.
''' </summary>
Partial Public Class IAResultadoSitioAmenazaA
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' The parameters used in NeedDataSource are created by InitializeComponent, so it runs first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Clearing DataSource is what makes Telerik fire NeedDataSource for this report.
        Me.DataSource = Nothing
    End Sub

    Public Shared Function Resultado() As String
        Return My.Resources.Idioma.ResultadoPrueba
    End Function

    ''' <summary>
    ''' Returns the localized label for "SA", "AS" or "AC"; any other code returns an empty string
    ''' because nivel starts as "".
    ''' </summary>
    Public Shared Function InformeNivel(ByVal IdNivel As String) As String
        Dim nivel As String = ""
        Select Case IdNivel
            Case "SA"
                nivel = My.Resources.Idioma.NivelInformeSA
            Case "AS"
                nivel = My.Resources.Idioma.NivelInformeAS
            Case "AC"
                nivel = My.Resources.Idioma.NivelInformeAC
        End Select
        Return nivel
    End Function

    ''' <summary>
    ''' Expressions in the layout call this to get the localized site heading.
    ''' </summary>
    Public Shared Function Sitio() As String
        Return My.Resources.Idioma.SitioPrueba
    End Function

    Public Shared Function PEEtapa5() As String
        Return My.Resources.Idioma.PESeguncontroles
    End Function

    Public Shared Function PuntajeMaximo() As String
        Return My.Resources.Idioma.PMPDatosVerificados
    End Function

    Public Shared Function Confiabilidad() As String
        Return My.Resources.Idioma.PorcentajeExactitud
    End Function

    Public Shared Function PEEtapa7() As String
        Return My.Resources.Idioma.PESegunPruebaCumplimiento
    End Function

    Public Shared Function RREtapa7() As String
        Return My.Resources.Idioma.RRSegunpruebasCumplimiento
    End Function

    Public Shared Function Hallazgo() As String
        Return My.Resources.Idioma.HallazgoPruebaSustantiva
    End Function

    ''' <summary>
    ''' sender is cast with DirectCast, which throws if the event comes from anything other than a
    ''' processing report.
    ''' </summary>
    Private Sub IAResultadoSitioAmenazaA_NeedDataSource(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.NeedDataSource
        Dim report = DirectCast(sender, Telerik.Reporting.Processing.Report)
        Dim empresa As String = report.Parameters("IdEmpresa").ToString()
        Dim estudio As String = report.Parameters("IdEstudio").ToString()

        Dim dao As New audEtapaSiete.audDaoInformeAuditoria()
        ' IdSitio goes in as text in the third position and the fourth argument is an empty
        ' string; empresa and estudio are also passed unconverted.
        Dim ds As DataSet = dao.PromedioAgrupadoSitioAmenaza(empresa, estudio, report.Parameters("IdSitio").ToString(), "")
        ' Only the first table of the result is copied, so the query must return at least one
        ' table; the name "Table" is what DataMember refers to.
        Dim tabla As DataTable = New DataTable("Table")
        tabla.Merge(ds.Tables(0))

        report.DataMember = "Table"
        report.DataSource = tabla
    End Sub

End Class
