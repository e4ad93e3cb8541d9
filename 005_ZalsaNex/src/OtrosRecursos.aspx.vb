' Shows the other-resources report for the company and study in the request. The first load builds
' the menu and page path. On every request the study is looked up for its type, the report gets
' company, study and type, and an existence check decides whether the viewer or the no-data notice
' is shown.
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Public Class OtrosRecursos
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim menuMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim ruta As String
            ruta = "?" & "idEmpresa=" & Request("IdEmpresa") & _
                                                   "&" & "idEstudio=" & Request("idEstudio") & _
                                                   "&" & "idUsuario=" & Request("idUsuario")
            menuMaster.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            menuMaster.RutaPagina("0404010203", ruta)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If

        Dim rpt As Com.Alvozo.Reportes.OtrosRecursos = rvOtrosRecursos.Report
        ' The parameters are set on postbacks too, because each request builds a new page instance
        ' whose fields start empty.
        If Not IsNothing(Request("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            rpt.IdEmpresa = CInt(Request("IdEmpresa"))
            rpt.IdEstudio = CInt(Request("idEstudio"))
            rpt.IdTipoAuditoria = Tipoestudio.TblEstudio.Item(0).idTipoEstudio
            idEmpresa = CInt(Request("IdEmpresa"))
        End If
        ' The check runs even when IdEmpresa is absent. idEmpresa then keeps its default of 0, and
        ' idEstudio must still convert with CInt.
        ExisteInfo(idEmpresa, CInt(Request("idEstudio")))
    End Sub
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer)
        Dim rpt As Com.Alvozo.Reportes.OtrosRecursos = rvOtrosRecursos.Report
        Dim hay As Boolean
        ' This check is asked only by company and study; the audit type set on the report is not
        ' passed to it.
        hay = rpt.ExisteInfo(IdEmpresa, IdEstudio)
        If hay = False Then
            lblNoInfo.Visible = True
            rvOtrosRecursos.Visible = False
        End If
    End Sub

End Class
