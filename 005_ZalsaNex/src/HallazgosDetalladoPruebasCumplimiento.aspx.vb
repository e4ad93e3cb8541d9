Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Comunes.Constantes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocioImpl
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos

Public Class HallazgosDetalladoPruebasCumplimiento
    Inherits BasePage

    ''' <summary>
    ''' Holds the company id parsed from the IdEmpresa request value; it is set on the first load
    ''' and again on every request that carries IdEmpresa.
    ''' </summary>
    Private idEmpresa As Integer
    Private db As IDataBase
    Private daoEstudio As New DaoEstudio
    Private Tipoestudio As DsEstudio
    ''' <summary>
    ''' The menu and breadcrumb are set only on the first load, but the report parameters below are
    ''' set on every request, so postbacks rebuild them from the request again.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim pagina As EncabezadoAudap = Master
            ' With IdEmpresa=3, idEstudio=7 and idUsuario=2, parametros is
            ' "?idEmpresa=3&idEstudio=7&idUsuario=2", which the menu and breadcrumb use to build
            ' their links.
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            pagina.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            ' The breadcrumb depends on the first six characters of "id". For example, id
            ' "04040612" gives "040406" and the route "0404060203". A prefix matching none of the
            ' three branches leaves the breadcrumb unset.
            If (Left(Request("id"), 6) = "040406") Then
                pagina.RutaPagina("0404060203", parametros)
            ElseIf (Left(Request("id"), 6) = "040407") Then
                pagina.RutaPagina("0404070203", parametros)
            ElseIf (Left(Request("id"), 6) = "040405") Then
                pagina.RutaPagina("04040503", parametros)
            End If
            If (Not IsNothing(Request("IdEmpresa"))) Then
                idEmpresa = CInt(Request("IdEmpresa"))
            End If
        End If
        Dim reporte As Com.Alvozo.Reportes.HallazgosDetalladoPruebasCumplimiento = rvRecomendacionesHallazgos.Report
        If (Not IsNothing(Request("IdEmpresa"))) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Looks up the study data through the database service from the locator, keyed by
            ' idEstudio.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
            reporte.IdEmpresa = Request("IdEmpresa")
            reporte.IdEstudio = Request("idEstudio")
            ' IdEtapa gets the same six-character prefix that chose the breadcrumb. A missing "id"
            ' gives an empty string, because Left returns "" for Nothing.
            reporte.IdEtapa = Left(Request("id"), 6)
            ' CInt throws if IdEmpresa is present but not numeric.
            idEmpresa = CInt(Request("IdEmpresa"))
        End If
    End Sub

End Class
