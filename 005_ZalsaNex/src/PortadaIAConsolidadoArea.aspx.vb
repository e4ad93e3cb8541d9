Imports Com.Alvozo.Reportes

Partial Public Class PortadaIAConsolidadoArea
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the consolidated-area cover with a fixed report level and no site or area filter.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim rep = CType(rvPortada.Report, ReporteIAConsolidadoArea)
            If Not IsNothing(Request("IdEmpresa")) Then
                rep.IdEmpresa = Request("IdEmpresa")
                rep.IdEstudio = Request("IdEstudio")
                ' The stage is the first six characters of "id", e.g. "0404070106" gives "040407";
                ' a missing id gives an empty string.
                rep.IdEtapa = Left(Request("id"), 6)
                ' These fixed values set the consolidated level: site 0, an empty study area and
                ' Ejecutivo "D".
                rep.NivelInforme = "AC"
                rep.IdSitioSeleccionado = 0
                rep.IdEstudioArea = ""
                rep.Ejecutivo = "D"
                ' Orientation is set on the report's inner Report object rather than directly on
                ' rep.
                rep.Report.PageSettings.Landscape = True
            End If

            Dim mPagina = CType(Master, EncabezadoAudap)
            Dim url = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            mPagina.CargarMenu("0404", 6, url, Request("IdEstudio"), Request("IdEmpresa"))
            ' The breadcrumb uses the full "id", while the stage above keeps only its first six
            ' characters.
            mPagina.RutaPagina(Request("id"), url)
        End If
    End Sub

End Class
