Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Web.UI.Page
Imports Com.Alvozo.LogicaNegocio
''' <summary>
''' Code-behind for the findings report page. On the first request it loads the master page menu and
''' the fixed breadcrumb 04040503; on every request carrying IdEmpresa it hands the company, study
''' and stage prefix of id to the report in rvHallazgos and prints it landscape.
''' </summary>
Public Class Hallazgos
    Inherits BasePage

    Dim idEmpresa As Integer
    Dim db As IDataBase
    Dim daoEstudio As DaoEstudio = New DaoEstudio()
    Dim Tipoestudio As DsEstudio
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' Query suffix the menu and breadcrumb carry forward; a missing key becomes an empty
            ' value in the string.
            Dim continuar As String = "?idEmpresa=" & Request.Item("IdEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & "&idUsuario=" & Request.Item("idUsuario")
            masterPage.CargarMenu("0404", 8, continuar, Request.Item("idEstudio"), Request.Item("IdEmpresa"))
            masterPage.RutaPagina("04040503", continuar)

            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = Request.Item("IdEmpresa")
            End If

        End If

        Dim report As Com.Alvozo.Reportes.Hallazgos = CType(Me.rvHallazgos.Report, Com.Alvozo.Reportes.Hallazgos)

        ' Runs on postbacks as well, so the report parameters are assigned again on each request
        ' that has IdEmpresa.
        If Not IsNothing(Request.Item("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request.Item("idEstudio"), db)
            report.IdEmpresa = Request.Item("IdEmpresa")
            report.IdEstudio = Request.Item("idEstudio")
            ' Stage is the first six characters of id, e.g. 040405 from 0404050301.
            report.IdEtapa = String.Format(Left(Request.Item("id"), 6))
            idEmpresa = Request.Item("IdEmpresa")
            report.PageSettings.Landscape = True
        End If
    End Sub
End Class
