Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Derives from Page directly, not BasePage, and sets the report parameters only on the first load,
''' while the data check runs on every request.
''' </summary>
Public Class SitioPruebaSeleccionadoE6
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim objReportes As Com.Alvozo.Reportes.SitioPruebaSeleccionadoE6 = rvSitioPruebaSeleccionado.Report
            If Not IsNothing(Request("IdEmpresa")) Then
                objReportes.IdEmpresa = CType(Request("IdEmpresa"), Integer)
                objReportes.IdEstudio = CType(Request("IdEstudio"), Integer)
                ' IdEtapa takes the first six characters of id as text, e.g. 0404070101 gives
                ' 040407.
                objReportes.IdEtapa = Left(Request("id"), 6)
                objReportes.PageSettings.Landscape = True
            End If
            Dim Mpmaster As EncabezadoAudap = Me.Master
            Dim Qstring As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' CInt raises an exception on non-numeric IdEstudio or IdEmpresa.
            Mpmaster.CargarMenu("0404", 6, Qstring, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            Mpmaster.RutaPagina("0404070101", Qstring)
        End If
        ' Runs after the first-load block on postbacks as well, so the no-data label is reapplied
        ' every time.
        ExisteInfo(CInt(Request("idEstudio")))
    End Sub

#Region "Funciones"
    ''' <summary>
    ''' Checks only by study; when the report's shared ExisteInfo returns False, the viewer is
    ''' hidden and lblNoInfo shown.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEstudio As Integer)
        Dim objReportes As Com.Alvozo.Reportes.SitioPruebaSeleccionadoE6 = rvSitioPruebaSeleccionado.Report
        Dim blnExisteInfo As Boolean
        blnExisteInfo = Com.Alvozo.Reportes.SitioPruebaSeleccionadoE6.ExisteInfo(IdEstudio)
        If Not blnExisteInfo Then
            lblNoInfo.Visible = True
            rvSitioPruebaSeleccionado.Visible = False
        End If
    End Sub
#End Region

End Class
