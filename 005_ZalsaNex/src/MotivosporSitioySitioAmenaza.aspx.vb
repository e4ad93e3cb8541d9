' Sets the parameters of the reasons-by-site-and-threat report on every request whenever IdEmpresa
' is present. The first request also builds the menu and a fixed breadcrumb. Before the parameters
' are set, it obtains the database service and loads the study's data. There is no no-data check,
' so the viewer always stays visible.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos

Public Class ReporteMotivosporSitioAmenaza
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
            ' This breadcrumb key, 0404060204, is shared with the compliance summary by site and
            ' threat.
            master.RutaPagina("0404060204", ruta)
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                idEmpresa = CInt(Request.Item("IdEmpresa"))
            End If
        End If

        Dim ReporteMotivosIncumplimiento As ReporteMotivosResultadosporSitioAmenaza = rvHallazgos.Report
        If Not IsNothing(Request.Item("IdEmpresa")) Then
            ' The database service comes from the locator on each request, and
            ' ConsultarDatosPoridEstudio uses it to fill Tipoestudio for the requested study.
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(CInt(Request.Item("idEstudio")), db)
            ReporteMotivosIncumplimiento.IdEmpresa = CInt(Request.Item("IdEmpresa"))
            ReporteMotivosIncumplimiento.IdEstudio = CInt(Request.Item("idEstudio"))
            ' String.Format given only a format string returns that text unchanged when it has no
            ' braces, so IdEtapa is the six-character prefix.
            ReporteMotivosIncumplimiento.IdEtapa = String.Format(Left(Request("id"), 6))
            idEmpresa = CInt(Request.Item("IdEmpresa"))
            ReporteMotivosIncumplimiento.PageSettings.Landscape = True
        End If
    End Sub
End Class
