' Shows the noncompliance-reasons report for a study and stage, or a no-data label when nothing
' exists. The first request builds the menu and a fixed breadcrumb. Every request, postbacks
' included, sets the report parameters and repeats the data check.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos

Public Class ListarMotivosIncumplimientoE6
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim master As EncabezadoAudap = Me.Master
            Dim ruta As String
            ruta = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            master.CargarMenu("0404", 8, ruta, CType(Request("idEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            ' The breadcrumb is always 0404060201, whatever the id parameter holds.
            master.RutaPagina("0404060201", ruta)
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = CInt(Request.Item("IdEmpresa"))
            End If
        End If

        ' This runs on postbacks too, so the report parameters follow the current query string
        ' each time.
        Dim ReporteMotivosIncumplimiento As ListaMotivosIncumplimiento = rvListaMotivosE6.Report
        If Not IsNothing(Request.Item("IdEmpresa")) Then
            ReporteMotivosIncumplimiento.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            ReporteMotivosIncumplimiento.IdEstudio = CInt(Request.Item("idEstudio"))
            ReporteMotivosIncumplimiento.IdEtapa = Left(Request("id"), 6)
            idEmpresa = CInt(Request.Item("IdEmpresa"))
        End If
        ' The arguments go stage first, then study, to match this class's ExisteInfo. The auditors
        ' page uses the reverse order, so keep each call aligned with its own signature.
        ExisteInfo(Left(Request("id"), 6), CInt(Request.Item("idEstudio")))
    End Sub

    Protected Sub ExisteInfo(ByVal IdEtapa As String, ByVal IdEstudio As Integer)
        Dim ReporteMotivosIncumplimiento As ListaMotivosIncumplimiento = rvListaMotivosE6.Report
        ' A False result hides the viewer and shows lblNoInfo. True changes nothing.
        Dim result As Boolean = ListaMotivosIncumplimiento.ExisteInfo(IdEtapa, IdEstudio)
        If result = False Then
            Me.lblNoInfo.Visible = True
            Me.rvListaMotivosE6.Visible = False
        End If
    End Sub

End Class
