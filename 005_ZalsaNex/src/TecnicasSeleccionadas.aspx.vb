Imports Com.Alvozo.Reportes

Public Class TecnicasSeleccionadas
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            Dim reporte As Com.Alvozo.Reportes.TecnicasSeleccionadas = CType(rvTecnicasSeleccionadas.Report, Com.Alvozo.Reportes.TecnicasSeleccionadas)

            If Not IsNothing(Request("IdEmpresa")) Then

                reporte.IdEmpresa = CInt(Request("IdEmpresa"))
                reporte.IdEstudio = CInt(Request("IdEstudio"))
                ' The same six-character prefix of id is used again by the existence check below,
                ' so the report and that check see the same value.
                reporte.IdEtapa = Left(Request("id"), 6)
            End If

            Dim mstDatos As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim strReturnTo As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            mstDatos.CargarMenu("0404", 6, strReturnTo, CInt(Request("IdEstudio")), CInt(Request("IdEmpresa")))
            mstDatos.RutaPagina("0404060103", strReturnTo)
        End If

        ' Runs on every request, postbacks included, after the first-load setup; absent ids reach
        ' the check as 0 through CInt.
        ExisteInfo(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
    End Sub

    ''' <summary>
    ''' Decides whether the viewer or the no-information label is shown.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer)
        Dim reporte As Com.Alvozo.Reportes.TecnicasSeleccionadas = CType(rvTecnicasSeleccionadas.Report, Com.Alvozo.Reportes.TecnicasSeleccionadas)
        ' Calls the shared ExisteInfo of the report type with the ids and the first six characters
        ' of id; CBool throws if the result cannot convert to Boolean.
        Dim hayInformacion As Boolean = CBool(Com.Alvozo.Reportes.TecnicasSeleccionadas.ExisteInfo(IdEmpresa, IdEstudio, Left(Request("id"), 6)))

        ' Only a false result changes anything: the label becomes visible and the viewer is
        ' hidden; a true result leaves both as they are.
        If Not hayInformacion Then
            lblNoInfo.Visible = True
            rvTecnicasSeleccionadas.Visible = False
        End If
    End Sub

End Class
