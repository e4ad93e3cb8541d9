Imports Telerik.ReportViewer
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Reportes.Core.Reportes
''' <summary>
''' Page that fills the menu header, configures the viewer's report and then replaces the viewer
''' with a notice when the study has no data.
''' </summary>
Public Class ReporteProteccionExistentePorEscenarioAmenaza
    Inherits BasePage

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Everything here, including the data check, runs only on the first load and is not
        ' repeated on postback.
        If Not IsPostBack Then
            Dim objInfoPage As EncabezadoAudap
            Dim strMenu As String
            Dim rptSitios As Com.Alvozo.Reportes.ReporteProteccionExistentePorEscenarioAmenaza
            objInfoPage = CType(Me.Master, EncabezadoAudap)
            ' Key case is ignored and missing keys add empty text; idEmpresa=3, idUsuario=7 and
            ' idEstudio=12 become ?idEmpresa=3&idUsuario=7&idEstudio=12.
            strMenu = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")

            objInfoPage.CargarMenu("0404", E_TabMenu.Reportes, strMenu, Request("idEstudio"), Request("IdEmpresa"))
            objInfoPage.RutaPagina("0404050201", strMenu)

            rptSitios = CType(rvReporteProteccionExistentePorEscenarioAmenaza.Report, Com.Alvozo.Reportes.ReporteProteccionExistentePorEscenarioAmenaza)

            ' The IdEmpresa check alone guards the IdEstudio assignment, which may therefore be
            ' Nothing.
            If Not IsNothing(Request("IdEmpresa")) Then
                rptSitios.IdEmpresa = Request("IdEmpresa")
                rptSitios.IdEstudio = Request("IdEstudio")

                ' Landscape is set only inside this branch, so a request without IdEmpresa leaves
                ' PageSettings.Landscape unchanged.
                rptSitios.PageSettings.Landscape = True


            End If
            ' Runs even without IdEmpresa; the request text is converted to Integer for the
            ' parameter, so a missing idEstudio becomes 0 and non-numeric text throws
            ' InvalidCastException.
            ExisteInfo(Request("idEstudio"))
        End If
    End Sub

    ''' <summary>
    ''' Asks the report class's shared ExisteInfo whether the study has data and, when it has none,
    ''' shows lblNoInfo in place of the viewer.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer)
        Dim rptProteccion As Com.Alvozo.Reportes.ReporteProteccionExistentePorEscenarioAmenaza
        Dim hayInfo As Boolean
        rptProteccion = CType(rvReporteProteccionExistentePorEscenarioAmenaza.Report, Com.Alvozo.Reportes.ReporteProteccionExistentePorEscenarioAmenaza)

        hayInfo = CBool(Com.Alvozo.Reportes.ReporteProteccionExistentePorEscenarioAmenaza.ExisteInfo(IdEstudio))

        ' Only the no-data case changes visibility; when data exists, neither control is touched
        ' here.
        If Not hayInfo Then
            lblNoInfo.Visible = True
            rvReporteProteccionExistentePorEscenarioAmenaza.Visible = False
        End If
    End Sub

End Class
