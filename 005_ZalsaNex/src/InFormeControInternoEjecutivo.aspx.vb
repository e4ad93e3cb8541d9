Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
''' <summary>
''' Code-behind for the executive internal-control report page. The first request sets up the menu
''' and breadcrumb 0404050503; every request carrying IdEmpresa also loads the study's data through
''' DaoEstudio and passes company, study and the stage prefix of id to the report in
''' rvInformeControlInternoEjecutivo, printed landscape.
''' </summary>
Public Class InFormeControInternoEjecutivo
    Inherits BasePage
    Dim idEmpresa As Integer
    Dim db As IDataBase
    Dim daoEstudio As DaoEstudio = New DaoEstudio()
    Dim Tipoestudio As DsEstudio
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' Query suffix reused by the menu and breadcrumb links; a missing key adds an empty
            ' value.
            Dim continuar As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario")
            masterPage.CargarMenu("0404", 8, continuar, Request.Item("idEstudio"), Request.Item("IdEmpresa"))
            masterPage.RutaPagina("0404050503", continuar)

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = Request.Item("IdEmpresa")
            End If

        End If

        Dim report As Com.Alvozo.Reportes.InFormeControInternoEjecutivo = CType(Me.rvInformeControlInternoEjecutivo.Report, Com.Alvozo.Reportes.InFormeControInternoEjecutivo)

        ' Runs on first load and postbacks alike, whenever IdEmpresa is present in the query
        ' string.
        If Not IsNothing(Request.Item("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request.Item("idEstudio"), db)
            report.IdEmpresa = Request.Item("IdEmpresa")
            report.IdEstudio = Request.Item("idEstudio")
            ' Stage is the first six characters of id, e.g. 040405 from 0404050503.
            report.IdEtapa = Left(Request.Item("id"), 6)
            idEmpresa = Request.Item("IdEmpresa")
            report.PageSettings.Landscape = True
        End If
    End Sub
End Class
