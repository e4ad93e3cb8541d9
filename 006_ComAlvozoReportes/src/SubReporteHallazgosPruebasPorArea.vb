Imports Telerik.Reporting
Imports Telerik.Reporting.Drawing
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Hallazgos de las pruebas de un área (IdEstudioArea vacío: todas las áreas), con sus
''' recomendaciones numeradas; informe ejecutivo: solo los hallazgos de impacto severo.
''' </summary>
Partial Public Class SubReporteHallazgosPruebasPorArea
    Inherits Telerik.Reporting.Report

    ''' <summary>
    ''' DataSource is cleared so that the rows come from NeedDataSource at render time.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Shared captions from the Idioma resources; CausasHallazgos reads the CausasHallazgo entry.
    ''' </summary>
    Public Shared Function Hallazgos() As String
        Return My.Resources.Idioma.Hallazgos
    End Function

    Public Shared Function Id() As String
        Return My.Resources.Idioma.Id
    End Function

    Public Shared Function Hallazgo() As String
        Return My.Resources.Idioma.Hallazgo
    End Function

    Public Shared Function CausasHallazgos() As String
        Return My.Resources.Idioma.CausasHallazgo
    End Function

    Public Shared Function Criticidad() As String
        Return My.Resources.Idioma.Criticidad
    End Function

    Public Shared Function Recomendaciones() As String
        Return My.Resources.Idioma.Recomendaciones
    End Function

    Protected Sub SubReporteHallazgosPruebasPorArea_NeedDataSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.NeedDataSource
        Dim processingReport As Telerik.Reporting.Processing.Report = CType(sender, Telerik.Reporting.Processing.Report)

        Dim dao As New audEjecutarAuditoria.audDaoHallazgos
        Dim RecomdaoHallazgos As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dsHallazgos As DataSet
        Dim dsRecomdaoHallazgos As DataSet

        ' All three parameters arrive as text; only IdEstudio is converted, with CInt.
        Dim IdEstudio As String = processingReport.Parameters("IdEstudio").ToString
        Dim IdEtapa As String = processingReport.Parameters("IdEtapa").ToString
        Dim IdEstudioArea As String = processingReport.Parameters("IdEstudioArea").ToString

        ' Compared with the detailed subreport, only the filter arguments differ. Here the fourth
        ' argument is "Si" and the last is "", where the detailed one passes "" and "SI".
        dsHallazgos = dao.ConsultarDatosHallazgos(IdEtapa, CInt(IdEstudio), "", "Si", "", IdEstudioArea, "", "")

        ' One extra query runs per finding, so a result of 20 findings issues 21 queries in all.
        For Each dr As DataRow In dsHallazgos.Tables(0).Rows
            dsRecomdaoHallazgos = RecomdaoHallazgos.ConsultarrecomendacionesHallazgos(CStr(dr.Item("idHallazgo")), "")
            ' Numbering restarts at 1 for each finding.
            Dim contador As Integer = 1

            For Each detRecomendaciones As DataRow In dsRecomdaoHallazgos.Tables(0).Rows
                ' Each recommendation is appended to the row's own recomendaciones column after a
                ' line break. A finding with recommendations A and B whose column starts as ""
                ' ends as CRLF, "1) A", CRLF, "2) B". The column must exist in the DAO result and
                ' accept text.
                dr.Item("recomendaciones") = dr.Item("recomendaciones") & vbCrLf & contador & ") " & detRecomendaciones.Item("detalle")
                contador = contador + 1
            Next
        Next

        ' Rows are edited in place before the merge, so the new "Table" receives the joined text.
        Dim MyTable As DataTable = New DataTable("Table")
        MyTable.Merge(dsHallazgos.Tables(0))
        processingReport.DataMember = "Table"
        processingReport.DataSource = MyTable
    End Sub

End Class
