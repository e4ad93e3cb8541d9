Imports Com.Alvozo.Reportes

''' <summary>
''' Second-level variant of the inherent risk by area page that also passes an area id to its
''' report.
''' </summary>
Public Class ReportePerfileriesgoInherentePorAreaNivel2
    Inherits BasePage

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then


            Dim reporte As Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorAreaNivel2 = CType(rvReportePerfileriesgoInherentePorAreaNivel2.Report, Com.Alvozo.Reportes.ReportePerfileriesgoInherentePorAreaNivel2)
            If Not IsNothing(Request("IdEmpresa")) Then
                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
                ' IdArea sits inside the IdEmpresa guard, so it is assigned only when IdEmpresa is
                ' present, and it is not checked itself.
                reporte.IdArea = CInt(Request("IdArea"))
            End If
            Dim objEnc As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The rebuilt query string omits IdArea and carries only company, user and study.
            Dim url = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            objEnc.CargarMenu("0404", 6, url, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            objEnc.RutaPagina("0404030702", url)

        End If
    End Sub

End Class
