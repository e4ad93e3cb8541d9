Imports Com.Alvozo.Reportes.Respuestasfactor

Public Class respuestasFactor
    Inherits BasePage
    Dim idEmpresa As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' The string parameter is converted to a number for the comparison. A missing key
            ' converts to 0 and takes the Else branch; a non-numeric value throws
            ' InvalidCastException.
            If Request("moduloplaneacion") = 1 Then

                Dim MasterPage As EncabezadoAudap = Me.Master
                ' The internal branch forwards idTipoAuditoria in the menu links, while the
                ' external branch forwards idsector instead.
                Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario")
                MasterPage.CargarMenuPlaneacionAnualInternas("040202", 8, ParametrosMenu, Request("PeriodoFiscal"), Request("IdEmpresa"))
                MasterPage.RutaPagina("0402020102", ParametrosMenu)
            Else
                Dim MasterPage As EncabezadoAudap = Me.Master
                Dim ParametrosMenu = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idsector=" & Request("idsector") & "&idUsuario=" & Request("idUsuario")
                MasterPage.CargarMenuPlaneacionAnualExternas("040201", 8, ParametrosMenu, Request("PeriodoFiscal"), Request("IdEmpresa"))
                MasterPage.RutaPagina("0402010102", ParametrosMenu)
            End If
        End If

        ' The report is filtered on every request, while the menu above is built only on the first
        ' one.
        Dim reporteRespuestas As Com.Alvozo.Reportes.Respuestasfactor = rvRespuestaFactor.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            reporteRespuestas.IdEmpresa = Request("IdEmpresa")
            reporteRespuestas.AnnoFiscal = Request("PeriodoFiscal")

            ' The mode decides which filter is real and which is 0. For example,
            ' moduloplaneacion=1 and idTipoAuditoria=3 give IdTipoAuditoria 3, IdSector 0 and
            ' ExisteInfo(3, 0, year); any other mode with idSector=5 gives 0, 5.
            If Request("moduloplaneacion") = 1 Then
                reporteRespuestas.IdTipoAuditoria = Request("idTipoAuditoria")
                reporteRespuestas.IdSector = 0
                ' The existence check is given the same filter values that were just set on the
                ' report.
                ExisteInfo(Request("idTipoAuditoria"), 0, Request("PeriodoFiscal"))
            Else
                reporteRespuestas.IdTipoAuditoria = 0
                reporteRespuestas.IdSector = Request("idSector")
                ExisteInfo(0, Request("idSector"), Request("PeriodoFiscal"))
            End If

            idEmpresa = Request("IdEmpresa")
        End If
    End Sub

    ''' <summary>
    ''' Asks the report whether it has rows for the audit type, sector and year. With none, the
    ''' viewer is hidden and lblNoInfo is shown; otherwise nothing changes.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdTipoAuditoria As Int32, ByVal IdSector As Int32, ByVal AnnoFiscal As Int32)
        Dim reporteRespuestas As Com.Alvozo.Reportes.Respuestasfactor = rvRespuestaFactor.Report
        ' The local shares the method's name; the call on the right is the report's own
        ' ExisteInfo, not this method.
        Dim ExisteInfo As Boolean = reporteRespuestas.ExisteInfo(IdTipoAuditoria, IdSector, AnnoFiscal)

        If ExisteInfo = False Then
            lblNoInfo.Visible = True
            rvRespuestaFactor.Visible = False
        End If
    End Sub

End Class
