Imports System.Web.UI.WebControls
Imports Com.alvozo.LogicaNegocio.Configuracion.Catalogos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio.audConfiguracionAuditoria
Imports Com.Alvozo.Seguridad.KeyProvider
Imports Com.Alvozo.Seguridad.Utilerias
Imports System.Web.UI.WebControls.GridView
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
''' <summary>
''' Lists an enterprise's internal audit types for one fiscal period and marks each as "Si" or "No",
''' depending on whether it still has factor-impact work pending. On the first load, binding the
''' grid fires the RowDataBound handler once per row. Each "No" row adds one to contador. Page_Load
''' then reads contador, after binding, to decide which planning step to mark as "T" and reloads the
''' master page menu. Choosing a row's "RIESGOXFACTOR" command redirects to the weighting page for
''' that audit type. The query-string parameters are passed along unchanged.
''' </summary>
Public Class ListarTiposAuditoriaParaImpactoFactores
    Inherits BasePage

#Region "Atributos"
    ''' <summary>
    ''' This field is not kept between requests. On postbacks Page_Load restores it from
    ''' lblIdEmpresa, whose text survives in view state.
    ''' </summary>
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Counts the grid rows marked "No" during the current request. It starts at 0 on every
    ''' request, because each request gets a new page instance.
    ''' </summary>
    Dim contador As Integer = 0
#End Region

#Region "Metodos"
#Region "PageLoad"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim AuditoriaPlaneacion = DirectCast(Me.Master, EncabezadoAudap)
        ' Ruta is the shared query string passed to the master page's menu and breadcrumb, so
        ' links keep the enterprise, fiscal period and user.
        Dim Ruta As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
        AuditoriaPlaneacion.CargarMenuPlaneacionAnualInternas("040202", 8, Ruta, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
        AuditoriaPlaneacion.RutaPagina("0402020104", Ruta)
        Dim daSitemap As SiteMapDao
        daSitemap = SiteMapDao.ObtenerInstancia()
        ' Steps that update state run only on the first GET; postbacks skip them.
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(idEmpresa)
                ' Binding here runs gvListaTiposAuditoria_RowDataBound for every row, so contador
                ' is final before the checks below. Without IdEmpresa nothing is bound, and
                ' contador stays 0.
                CargarTipoAuditorias()
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
                lblIdEmpresa.Text = idEmpresa
            End If
            Dim objAudDaoEstadosPlaneacion As New audDaoEstadosPlaneacion
            Dim dsTraerPasoMaximo As DataSet
            ' The code below reads Rows(0), so this query must return at least one row.
            dsTraerPasoMaximo = objAudDaoEstadosPlaneacion.ConsultarMaximopasoTerminadointernas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))

            ' Runs when no row is "No" and the highest finished step is below the "id" request
            ' value. VB's And evaluates both sides, so the dataset is read even when contador is
            ' nonzero. The comparison with Request("id") uses late-bound conversion.
            If ((contador = 0) And _
            dsTraerPasoMaximo.Tables(0).Rows(0)("maximo") < Request("id")) Then
                daSitemap.ActualizarEstadosPlaneacionAnualInternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040202", "0402020201")
                Ruta = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                ' The menu is loaded a second time so it shows the state that was just written.
                AuditoriaPlaneacion.CargarMenuPlaneacionAnualInternas("040202", 8, Ruta, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            End If

            ' Example: three audit types, one of which still has a weighting sum row, gives
            ' contador = 1, so this block marks step "0402020104" as "T".
            If contador > 0 Then
                daSitemap.ActualizarEstadosPlaneacionAnualInternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040202", "0402020104")
                Ruta = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
                AuditoriaPlaneacion.CargarMenuPlaneacionAnualInternas("040202", 8, Ruta, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            End If
        End If
        ' Runs on every request, so idEmpresa is set again on postbacks, when the IsNot IsPostBack
        ' block is skipped.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CType(lblIdEmpresa.Text, Integer)
        End If
    End Sub
#End Region

#Region "CargarperiodoAnnoFiscal"
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim audPAuditoria As audPlaneacionAuditoria.IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim objaudPlanAnualAudDAO As New audDaoPlanAnualAuditoria
        Dim PeriodoAuditoria As DataSet = objaudPlanAnualAudDAO.ConsultarAnnoFiscal(annoFiscal)
        ' Shows the first row as "FechaInicio-FechaFin". An empty result would make Rows(0) fail.
        lblPeriodoPlanAuditoria.Text = PeriodoAuditoria.Tables(0).Rows(0).Item("FechaInicio") & "-" & PeriodoAuditoria.Tables(0).Rows(0).Item("FechaFin")
    End Sub
#End Region

#Region "CargarNombreEmpresa"
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim configEmp As Configuracion.IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), Configuracion.IConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = configEmp.CargarEmpresa(idEmpresa)
        ' If the enterprise is not found, both the name and its caption are hidden, and no error
        ' is shown.
        If ds.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False
        End If
    End Sub
#End Region

#Region "CargarTipoAuditorias"
    Protected Sub CargarTipoAuditorias()
        Dim daTipoAuditoria As New audDaoTipoAuditoria
        Dim dsTiposAuditoria As DsTiposAuditoria
        dsTiposAuditoria = daTipoAuditoria.ConsultarTipoAuditoriaPlaneacionInternas(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))
        gvListaTiposAuditoria.DataSource = dsTiposAuditoria
        gvListaTiposAuditoria.DataBind()
        gvListaTiposAuditoria.Visible = True
    End Sub
#End Region

#Region "gvListaTiposAuditoria_RowCommand"
    Protected Sub gvListaTiposAuditoria_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaTiposAuditoria.RowCommand
        Dim idEmpresaSolicitud As Integer = CInt(Request("IdEmpresa"))
        Dim idTipoAuditoria As Integer
        Try
            If e.CommandName = "RIESGOXFACTOR" Then
                ' CommandArgument holds the row index, which selects that row's data key (the
                ' audit type id).
                idTipoAuditoria = CInt(gvListaTiposAuditoria.DataKeys(CInt(e.CommandArgument)).Value)
                ' Only ExceptionLogicaNegocio is caught, so other exceptions, including the abort
                ' that Response.Redirect raises, leave this handler.
                Response.Redirect("FactorPonderacionCategoriaPorTipoAuditoria.aspx?IdEmpresa=" & idEmpresaSolicitud & "&IdTipoAuditoria=" & idTipoAuditoria & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
#End Region

#Region "gvListaTiposAuditoria_RowDataBound"
    Protected Sub gvListaTiposAuditoria_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaTiposAuditoria.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblSi As Label = CType(e.Row.FindControl("lblSi"), Label)
            Dim lblidTipoAuditoria As Label = CType(e.Row.FindControl("lblidTipoAuditoria"), Label)
            Dim objAudDaoEstadosPlaneacion As New audDaoEstadosPlaneacion
            Dim dsTraervalorSumadeponderacionTipoAuditoria As DataSet
            Dim dsTraerTipoauditoriaSinimpactofactores As DataSet
            dsTraervalorSumadeponderacionTipoAuditoria = objAudDaoEstadosPlaneacion.ConsultarlasumadeponderacionporTipoAuditoria(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), CInt(lblidTipoAuditoria.Text))
            dsTraerTipoauditoriaSinimpactofactores = objAudDaoEstadosPlaneacion.Consultarcategoriassinimpactointernas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), 1, CInt(lblidTipoAuditoria.Text))
            ' A row is "Si" only when both lookups return no rows. A row from either lookup makes
            ' it "No" and adds to contador. The text comes from the "Idioma" global resource.
            If dsTraervalorSumadeponderacionTipoAuditoria.Tables(0).Rows.Count = 0 And
            dsTraerTipoauditoriaSinimpactofactores.Tables(0).Rows.Count = 0 Then
                lblSi.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblSi.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                contador += 1
            End If
        End If

    End Sub
#End Region

#End Region


End Class
