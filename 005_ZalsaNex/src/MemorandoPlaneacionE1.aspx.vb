Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.Core
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Reporting

Public Class MemorandoPlaneacionE1
    Inherits BasePage

    ''' <summary>
    ''' Company id from the query string, reset to 0 on each new request.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Database service fetched from the locator before the study lookup.
    ''' </summary>
    Dim db As IDataBase
    Dim daoEstudio As DaoEstudio = New DaoEstudio
    ''' <summary>
    ''' Study data whose first row gives the audit type passed to the report.
    ''' </summary>
    Dim Tipoestudio As DsEstudio

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Menu and breadcrumb are built only on the first request.
        If Not IsPostBack Then
            Dim _Master As EncabezadoAudap = Me.Master
            Dim URL As String = ("?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
            _Master.CargarMenu("0404", 8, URL, Request("idEstudio"), Request("IdEmpresa"))
            ' The breadcrumb uses a fixed route code instead of Request("id").
            _Master.RutaPagina("0404010106", URL)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' Configured on every request, postbacks included. DirectCast throws on a different report
        ' type.
        Dim ReporteimpresorMarcosyTapas As Com.Alvozo.Reportes.MemorandoPlaneacionE1 = DirectCast(rvMemorandoPlaneacionE1.Report, Com.Alvozo.Reportes.MemorandoPlaneacionE1)

        If Not IsNothing(Request("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            ' Looks up the study so its type can be handed to the report.
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
            ReporteimpresorMarcosyTapas.IdEmpresa = Request("IdEmpresa")
            ReporteimpresorMarcosyTapas.IdEstudio = Request("idEstudio")
            ' Requires the lookup to return at least one row; row 0 gives the type.
            ReporteimpresorMarcosyTapas.IdTipoAuditoria = Tipoestudio.TblEstudio(0).idTipoEstudio
            idEmpresa = Request("IdEmpresa")
        End If

    End Sub

End Class
