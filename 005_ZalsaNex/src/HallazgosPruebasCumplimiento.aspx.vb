Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Comunes.Constantes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocioImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos

Public Class HallazgosPruebasCumplimiento
    Inherits BasePage

    Private idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio
    ''' <summary>
    ''' On the first load this sets the menu and a fixed breadcrumb. On every request carrying
    ''' IdEmpresa it sets the report parameters, so they survive postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim pagina As EncabezadoAudap = Master
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            pagina.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            ' Unlike the detailed findings page, the breadcrumb here is always "0404060203",
            ' whatever the "id" prefix is.
            pagina.RutaPagina("0404060203", parametros)
            If (Not IsNothing(Request("IdEmpresa"))) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If
        Dim reporte As Com.Alvozo.Reportes.HallazgosPruebasCumplimiento = rvHallazgos.Report
        If (Not IsNothing(Request("IdEmpresa"))) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Loads the study data by idEstudio through the database service that the locator
            ' returns.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
            reporte.IdEmpresa = Request("IdEmpresa")
            reporte.IdEstudio = Request("idEstudio")
            ' String.Format with no arguments returns the six-character prefix unchanged. A brace
            ' inside the value would make it throw a FormatException.
            reporte.IdEtapa = String.Format(Left(Request("id"), 6))
            idEmpresa = CInt(Request("IdEmpresa"))
            ' The report is rendered in landscape only when IdEmpresa is present.
            reporte.PageSettings.Landscape = True
        End If
    End Sub

End Class
