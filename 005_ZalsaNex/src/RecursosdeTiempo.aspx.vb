' Shows the time-resources report for the company and study in the request. The first load builds
' the menu and page path. Every request that carries IdEmpresa looks up the study and gives the
' report company, study and study type. There is no no-data check, so the viewer always stays
' visible.
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Public Class RecursosdeTiempo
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
            menuMaster.RutaPagina("0404010201", ruta)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If
        ' The report parameters are set on every request, not only the first load.
        Dim rpt As Com.Alvozo.Reportes.RecursosdeTiempo = rvRecursosdeTiempo.Report
        If Not IsNothing(Request("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' The study is looked up only to get its type for the report.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            rpt.IdEmpresa = CInt(Request("IdEmpresa"))
            rpt.IdEstudio = CInt(Request("idEstudio"))
            ' The first returned row is read, so idEstudio must match a stored study.
            rpt.IdTipoAuditoria = Tipoestudio.TblEstudio.Item(0).idTipoEstudio
            idEmpresa = CInt(Request("IdEmpresa"))
        End If
    End Sub
End Class
