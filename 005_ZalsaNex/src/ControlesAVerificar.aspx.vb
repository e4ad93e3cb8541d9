Imports System.Web.UI
Imports Com.Alvozo.Reportes

Partial Public Class ControlesAVerificar
    Inherits Page

    ''' <summary>
    ''' Sets only company and study on the report; there is no stage or landscape setting, unlike
    ''' the sibling report pages.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim report As Com.Alvozo.Reportes.ControlesAVerificar = CType(Me.rvControlesAVerificar.Report, Com.Alvozo.Reportes.ControlesAVerificar) 'Instancio el reporte

            ' When IdEmpresa is absent, the report keeps whatever parameter values it had by
            ' default.
            If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
                report.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                report.IdEstudio = CInt(Request.Item("IdEstudio"))
            End If

            Dim headerMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strQueryString As String = String.Concat("?idEmpresa=", Request.Item("idEmpresa"), "&idUsuario=", Request.Item("idUsuario"), "&idEstudio=", Request.Item("IdEstudio"))
            ' CInt on the study and company throws if either request value is missing, even when
            ' the guard above skipped the report setup.
            headerMaster.CargarMenu("0404", 6, strQueryString, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            ' This page's code is eight characters long, while the sibling report pages use ten.
            headerMaster.RutaPagina("04040601", strQueryString)
        End If
    End Sub

End Class
