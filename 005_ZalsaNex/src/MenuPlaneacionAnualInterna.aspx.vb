Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Page for the internal annual planning menu. It mirrors the external page but uses node "040202"
''' and moduloPlaneacion=1.
''' </summary>
Public Class MenuPlaneacionAnualInterna
    Inherits BasePage
    Dim idEmpresa As Integer
    Dim daoEstados As New audDaoEstadosPlaneacion
    Dim dsEstados As DataSet

    ''' <summary>
    ''' Unlike the external page, the menu and route are loaded on every request, postbacks
    ''' included. States are checked and seeded only on the first request. The fiscal period label
    ''' is rebuilt each time from the query string.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Se llama a la propiedad CargarMenuPlaneacionAnualInternas para cargar el menú de la pagina Maestra
        Dim Pagina As EncabezadoAudap = Master
        'Se hace una llamada al pagina maestra enviandole como parametro la ruta de la pagina en el xwml
        Dim parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloPlaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        Pagina.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        Pagina.RutaPagina("040202", parametros)
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                ' The fiscal period is shown before the company name. This page has no plan start
                ' check that could replace the period text.
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))

                CargarNombreEmpresa(idEmpresa)
                lblIdEmpresa.Text = idEmpresa
                dsEstados = daoEstados.ConsultarExistenciadeEstadosenPlaneacionanualInterna(Request("periodoFiscal"), Request("idEmpresa"))
                ' An empty result means no internal planning states exist yet for this period and
                ' company.
                If dsEstados.Tables(0).Rows.Count = 0 Then

                    Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
                    daoEstados.InsertarEstadosInicialmentePlaneacionAnualInternas(Request("idEmpresa"), Request("periodoFiscal"))
                    ' Marks nodes "040202" and "0402020101" with "T" once the initial states are
                    ' inserted.
                    daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020101")

                    parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloPlaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                    ' The menu is reloaded so that it reflects the states that were just inserted.
                    Pagina.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
                    Pagina.RutaPagina("040202", parametros)
                End If

            End If

        End If
        ' This runs on every request, so on the first request the period label is filled twice. It
        ' still expects a fiscal period in the query string on postbacks.
        CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
        ' Restores idEmpresa from the label on postbacks. If the label is empty, it stays 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If

    End Sub
    ''' <summary>
    ''' Takes the first row of the fiscal year result, which must exist, and shows FechaInicio and
    ''' FechaFin joined by "-".
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim DaoPlan As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New audDaoPlanAnualAuditoria
        Dim dsplan As DataSet
        dsplan = dao.ConsultarAnnoFiscal(annoFiscal)
        lblPeriodoPlanAuditoria.Text = dsplan.Tables(0).Rows(0)("FechaInicio") & "-" & dsplan.Tables(0).Rows(0)("FechaFin")


    End Sub
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim iaudConfEmpresa As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim empresa = iaudConfEmpresa.CargarEmpresa(idEmpresa)

        ' With no company row, both name labels are hidden.
        If empresa.TblEmpresa.Count > 0 Then

            Me.lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa

        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False

        End If

    End Sub

End Class
