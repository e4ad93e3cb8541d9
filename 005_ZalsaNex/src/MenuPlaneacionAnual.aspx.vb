Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria


Public Class MenuPlaneacionAnual
    Inherits BasePage
    Dim idEmpresa As Integer
    Dim daoEstados As New audDaoEstadosPlaneacion
    Dim dsEstados As DataSet
    Dim parametros As String
    Private daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()

    ''' <summary>
    ''' On the first request only, builds the query string that carries company, planning module 2,
    ''' fiscal period and user, loads the master page menu and route for node "040201", and fills
    ''' the labels. If no planning states exist yet for this period and company, it seeds them, then
    ''' reloads the menu. On every request, including postbacks, idEmpresa is read back from
    ''' lblIdEmpresa because page fields start empty each time.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        If Not IsPostBack Then

            'Se llama a la propiedad CargarMenuPlaneacionAnualExternas para cargar el menú de la pagina Maestra
            Dim Pagina As EncabezadoAudap = Master
            'Se hace una llamada al pagina maestra enviandole como parametro la ruta de la pagina en el xwml

            Me.parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            ' The menu is loaded here before any seeding. If states are seeded below, it is loaded
            ' again with the same arguments so it shows them.
            Pagina.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            Pagina.RutaPagina("040201", parametros)
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                ' Order matters: this fills lblPeriodoPlanAuditoria from the fiscal year, and the
                ' next call overwrites it when a plan start date exists for the company.
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                ConsultarPeridoPlanAnualAuditoria(idEmpresa)
                ' The label keeps the company id so that later requests can restore it at the end
                ' of Page_Load.
                lblIdEmpresa.Text = idEmpresa
                dsEstados = daoEstados.ConsultarExistenciadeEstadosenPlaneacionanualExterna(Request("periodoFiscal"), Request("idEmpresa"))
                ' No rows means the states for this period and company have not been created yet.
                If dsEstados.Tables(0).Rows.Count = 0 Then

                    daoEstados.InsertarEstadosInicialmentePlaneacionAnualExternas(Request("idEmpresa"), Request("periodoFiscal"))
                    ' After the states are inserted, "T" is applied through the site map DAO to
                    ' nodes "040201" and "0402010101" for the same company and period.
                    daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010101")

                    Me.parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                    Pagina.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
                    Pagina.RutaPagina("040201", parametros)
                End If
            End If

        End If

        ' An empty label means the first request had no IdEmpresa, so idEmpresa stays 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
    End Sub
    ''' <summary>
    ''' Reads only the first row of the fiscal year result and expects at least one. The label shows
    ''' FechaInicio and FechaFin joined by "-".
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

        ' When no company row is found, both the name label and its caption are hidden instead of
        ' showing an empty name.
        If empresa.TblEmpresa.Count > 0 Then

            Me.lblNombreEmpresa.Text = empresa.TblEmpresa(0).nombreEmpresa

        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' The plan end is the start date plus one year. For example, a plan that started 14 months ago
    ''' ended 2 months ago, so the finished message is shown. A plan that started 6 months ago shows
    ''' "start - end". With no plan row, the fiscal year text stays.
    ''' </summary>
    Protected Sub ConsultarPeridoPlanAnualAuditoria(ByVal idEmpresa As Integer)
        Dim iaudPlaneacionAuditoria As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dsFechaInicioPlan As DsPlanAnualAuditoria = iaudPlaneacionAuditoria.ConsultarFechaInicioAuditoria(idEmpresa)
        If dsFechaInicioPlan.TblPlanAnualAuditoria.Count > 0 Then
            Dim fechaFin2 = DateAdd(DateInterval.Year, 1, dsFechaInicioPlan.TblPlanAnualAuditoria(0).fechaInicioPlan)
            If (fechaFin2) < Now Then
                ' String.Format with only a format argument returns the resource text unchanged.
                lblPeriodoPlanAuditoria.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblPlaneacionFinalizada"))
            Else
                lblPeriodoPlanAuditoria.Text = dsFechaInicioPlan.TblPlanAnualAuditoria(0).fechaInicioPlan & " - " & fechaFin2
            End If
        End If

    End Sub


End Class
