' Shows the eligible-objectives report for a company and study taken from the request. On the
' first load it builds the shared menu and page path from the query values. On every request,
' postbacks included, it looks up the study to get its type, passes company, study and type to the
' report, and then asks the report whether it has data. When the report has no data, a notice
' replaces the viewer.
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos

Public Class ObjetivosElegibles
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim menuMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim ruta As String
            ' Carries the three request values on to the menu links; IdEmpresa=5, idEstudio=12 and
            ' idUsuario=3 give "?idEmpresa=5&idEstudio=12&idUsuario=3".
            ruta = "?" & "idEmpresa=" & Request("IdEmpresa") & _
                                   "&" & "idEstudio=" & Request("idEstudio") & _
                                   "&" & "idUsuario=" & Request("idUsuario")
            menuMaster.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            menuMaster.RutaPagina("0404010101", ruta)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If

        ' This runs outside the IsPostBack test, so the report parameters are set again on every
        ' request.
        Dim rpt As Com.Alvozo.Reportes.ObjetivosElegibles = rvObjetivosElegibles.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            rpt.IdEmpresa = CInt(Request("IdEmpresa"))
            rpt.IdEstudio = CInt(Request("idEstudio"))
            ' The type comes from the first row the lookup returns, so idEstudio must match a
            ' stored study or this line fails.
            rpt.IdTipoAuditoria = Tipoestudio.TblEstudio.Item(0).idTipoEstudio
            idEmpresa = CInt(Request("IdEmpresa"))
            ' The check runs only inside this branch, so without IdEmpresa the viewer stays
            ' visible and the notice stays hidden.
            ExisteInfo(CInt(Request("idEmpresa")), Tipoestudio.TblEstudio.Item(0).idTipoEstudio, CInt(Request("idEstudio")))

        End If
    End Sub
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdTipoAuditoria As Integer, ByVal idEstudio As Integer)
        Dim Rpt As Com.Alvozo.Reportes.ObjetivosElegibles = rvObjetivosElegibles.Report
        Dim hay As Boolean
        hay = Rpt.ExisteInfo(IdEmpresa, IdTipoAuditoria, idEstudio)
        ' The notice and the viewer are shown in turn: an empty report shows only the notice.
        If hay = False Then
            lblNoInfo.Visible = True
            rvObjetivosElegibles.Visible = False
        End If
    End Sub
End Class
