Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.Core
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Telerik.Reporting

Public Class NotasAuditor
    Inherits BasePage

    ''' <summary>
    ''' Company id from the query string. It is later passed to ExisteInfo and stays 0 when
    ''' IdEmpresa is missing.
    ''' </summary>
    Dim idEmpresa As Integer
    Dim db As IDataBase
    Dim daoEstudio As DaoEstudio = New DaoEstudio
    Dim Tipoestudio As DsEstudio

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' First-request-only setup of the master page menu and breadcrumb.
        If Not IsPostBack Then
            Dim _Master As EncabezadoAudap = Me.Master
            Dim URL As String = ("?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario"))
            _Master.CargarMenu("0404", 8, URL, Request("idEstudio"), Request("IdEmpresa"))
            _Master.RutaPagina(Request("id"), URL)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If
        End If

        ' Configured on every request. DirectCast fails if the viewer holds another report type.
        Dim ReporteimpresorMarcosyTapas As NotasAuditorPendientes = DirectCast(rvNotasAuditor.Report, NotasAuditorPendientes)

        If Not IsNothing(Request("IdEmpresa")) Then
            db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
            ReporteimpresorMarcosyTapas.IdEmpresa = Request("IdEmpresa")
            ReporteimpresorMarcosyTapas.IdEstudio = Request("idEstudio")
            ' The first six characters of id go to IdMenu, e.g. "0404010106" gives "040401".
            ReporteimpresorMarcosyTapas.IdMenu = Left(Request("id"), 6)
            idEmpresa = Request("IdEmpresa")
        End If

        ' Runs even when IdEmpresa is absent, in which case the company id is 0. idEstudio is
        ' implicitly converted to Integer, so it must be numeric.
        ExisteInfo(idEmpresa, Request("idEstudio"), Left(Request("id"), 6))

    End Sub

    ''' <summary>
    ''' Asks the report class's shared ExisteInfo whether data exists for the company, study and
    ''' stage. If not, it hides the viewer and shows lblNoInfo instead. The stage goes through CInt,
    ''' so it must be numeric text, e.g. "040401" becomes 40401.
    ''' </summary>
    Protected Sub ExisteInfo(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer, ByVal IdEtapa As String)

        Dim rep As NotasAuditorPendientes = DirectCast(rvNotasAuditor.Report, NotasAuditorPendientes)

        Dim hayInfo As Boolean = NotasAuditorPendientes.ExisteInfo(IdEmpresa, IdEstudio, CInt(IdEtapa))

        ' With no data the viewer is hidden so only the message shows.
        If Not hayInfo Then
            Me.lblNoInfo.Visible = True
            rvNotasAuditor.Visible = False
            Exit Sub
        End If

    End Sub

End Class
