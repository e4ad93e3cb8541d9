' Shows the per-auditor time-resources report for the company and study in the request. Menu and
' page path are built only on the first load. On each request with IdEmpresa, the study lookup
' supplies the type that the report needs next to company and study. There is no no-data check.
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Public Class RecursosdeTiempoAuditor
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
            menuMaster.RutaPagina("0404010302", ruta)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If
        ' The parameters are set on every request, postbacks included.
        Dim rpt As Com.Alvozo.Reportes.RecursosdeTiempoAuditor = rvRecursosdeTiempoAuditor.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The study is fetched only to read its type for the report.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            rpt.IdEmpresa = CInt(Request("IdEmpresa"))
            rpt.IdEstudio = CInt(Request("idEstudio"))
            ' Reads the first returned row, so idEstudio must name a stored study.
            rpt.IdTipoAuditoria = Tipoestudio.TblEstudio.Item(0).idTipoEstudio
            idEmpresa = CInt(Request("IdEmpresa"))
        End If
    End Sub

End Class
