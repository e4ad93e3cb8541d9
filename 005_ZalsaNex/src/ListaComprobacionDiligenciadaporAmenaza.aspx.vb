Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Comunes.Constantes

Partial Class ListaComprobacionDiligenciadaporAmenaza
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Configured exactly like the filled checklist page, but the viewer is cast to the
    ''' threat-grouped report type.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim reporte As CheckListDiligenciadoporAmenaza = rvListaComprobacion.Report
            If (Not IsNothing(Request("IdEmpresa"))) Then
                reporte.IdEmpresa = Request("IdEmpresa")
                reporte.IdEstudio = Request("IdEstudio")
                reporte.IdEtapa = Left(Request("id"), 6)
                reporte.PageSettings.Landscape = True
            End If
            Dim pagina As EncabezadoAudap = Master
            Dim parametros As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' CType throws if IdEstudio or IdEmpresa is present but not numeric.
            pagina.CargarMenu("0404", 6, parametros, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            pagina.RutaPagina("0404060201", parametros)
        End If
    End Sub
End Class
