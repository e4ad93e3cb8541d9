Imports System.Web.UI
Imports Com.Alvozo.Reportes
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic

Partial Public Class ControlesSeleccionadosxTecnicaSeleccionada
    Inherits Page

    ''' <summary>
    ''' Report parameters and the menu are set only on the first request, but the data check below
    ''' runs on every load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim report As Com.Alvozo.Reportes.ControlesSeleccionadosxTecnicaSeleccionada = _
                CType(Me.rvControlesAVerificar.Report, Com.Alvozo.Reportes.ControlesSeleccionadosxTecnicaSeleccionada) 'Instancio el reporte

            ' Only IdEmpresa is tested; a missing IdEstudio makes CInt throw.
            If Not IsNothing(Request.Item("IdEmpresa")) Then 'Se valida que no está vacío el valor
                report.IdEmpresa = CInt(Request.Item("IdEmpresa"))
                report.IdEstudio = CInt(Request.Item("IdEstudio"))

            End If

            Dim headerMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' Request key lookups are case-insensitive, so "idEmpresa" and "IdEmpresa" resolve to
            ' the same value.
            Dim strQueryString As String = String.Concat("?idEmpresa=", Request.Item("idEmpresa"), "&idUsuario=", Request.Item("idUsuario"), "&idEstudio=", Request.Item("IdEstudio"))
            headerMaster.CargarMenu("0404", 6, strQueryString, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            headerMaster.RutaPagina("0404060103", strQueryString)

        End If

        ' Runs outside the IsPostBack block, so the empty-data check is repeated on postbacks with
        ' the IDs read again from the request.
        ExisteInfo(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
    End Sub

    ''' <summary>
    ''' Asks the report whether it has rows for the given company and study. When it has none, the
    ''' no-data label is shown in place of the viewer.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer)
        Dim report As Com.Alvozo.Reportes.ControlesSeleccionadosxTecnicaSeleccionada = _
                CType(Me.rvControlesAVerificar.Report, Com.Alvozo.Reportes.ControlesSeleccionadosxTecnicaSeleccionada) 'Instancio el reporte
        Dim existe As Boolean
        ' The IDs are passed explicitly, so the check does not depend on the report's parameters,
        ' which are not reassigned on postback.
        existe = report.ExisteInfo(IdEmpresa, IdEstudio)
        ' Visibility is only switched one way here; nothing in this class sets the viewer visible
        ' again.
        If existe = False Then
            lblNoInfo.Visible = True
            rvControlesAVerificar.Visible = False
        End If

    End Sub


End Class
