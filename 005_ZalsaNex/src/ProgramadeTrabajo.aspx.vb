' Shows the work-programme report for the company and study in the request. The first load builds
' the menu and page path and looks up the study. Every request with IdEmpresa looks the study up
' again and gives the report company, study and study type. The page does no existence check, so
' the viewer is always left visible.
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Public Class ProgramadeTrabajo
    Inherits BasePage
    Private idEmpresa As Integer
    Private db As IDataBase
    Dim daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' This first-load lookup is repeated below whenever IdEmpresa is present, and that
            ' result replaces Tipoestudio.
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            Dim menuMaster As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Dim ruta As String
            ruta = "?" & "idEmpresa=" & Request("IdEmpresa") & _
                                   "&" & "idEstudio=" & Request("idEstudio") & _
                                   "&" & "idUsuario=" & Request("idUsuario")
            menuMaster.CargarMenu("0404", 8, ruta, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            menuMaster.RutaPagina("0404010107", ruta)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If

        ' The report parameters are set here on every request, including postbacks.
        Dim rpt As Com.Alvozo.Reportes.ProgramadeTrabajo = rvProgramadeTrabajo.Report
        ' Without IdEmpresa the report receives no parameters from this page.
        If Not IsNothing(Request("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), db)
            rpt.IdEmpresa = CInt(Request("IdEmpresa"))
            rpt.IdEstudio = CInt(Request("idEstudio"))
            ' The first row of the study lookup supplies the audit type, so the study must exist.
            rpt.IdTipoAuditoria = Tipoestudio.TblEstudio.Item(0).idTipoEstudio
            idEmpresa = CInt(Request("IdEmpresa"))
        End If

    End Sub
End Class
