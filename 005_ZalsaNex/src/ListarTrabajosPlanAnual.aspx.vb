Imports Com.Alvozo.Comunes.Traduccion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.audProgramacionVisitas
Imports Com.Alvozo.LogicaNegocio.Estandares
Imports Com.Alvozo.LogicaNegocio.Usuario
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

Public Class ListarTrabajosPlanAnual
    Inherits BasePage

    ''' <summary>
    ''' Ids of the audited and auditing company. The page object is rebuilt on each request, so
    ''' Page_Load refills these fields from the labels every time before any event handler reads
    ''' them.
    ''' </summary>
    Private idEmpresaAuditada As Integer
    Private idEmpresaAuditora As Integer
    Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The error control is hidden on every request, so errors from an earlier postback do not
        ' stay on screen.
        ucErroresLN.Visible = False

        If Not Me.IsPostBack Then

            'CargarMenuPlaneacionAnual
            Dim Paginamaestra = CType(Me.Master, EncabezadoAudap)
            ' The query string carries the auditing company, fiscal period and user into the
            ' annual-planning menu links and the breadcrumb path.
            Dim Parametros As String
            'Parametro usado para crear la ruta del menu
            Parametros = "?idEmpresa=" & Request("IdEmpresaAuditora") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")

            'Se carga el menu
            Paginamaestra.CargarMenuPlaneacionAnualExternas("040201", 8, Parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresaAuditora")))
            Paginamaestra.RutaPagina("0402010302", Parametros)

            If Not IsNothing(Request("IdEmpresaAuditada")) Then
                idEmpresaAuditada = CInt(Request("IdEmpresaAuditada"))
                ' CargarNombreEmpresa returns the id of the company's auditor, or the company's
                ' own id when it has no auditor. For example, audited company 7 with auditor 3
                ' leaves "3" here.
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(idEmpresaAuditada)
                ' A second lookup on the auditor id shows the auditor's name in lblNombreEmpresa.
                ' It also rewrites lblIdEmpresaAuditora by the same rule.
                CargarNombreEmpresa(CInt(lblIdEmpresaAuditora.Text))
                Call ConsultarProgramacionEntidad(idEmpresaAuditada)
                Call CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))
                ' Both ids are kept in label text so that later postbacks can restore them in the
                ' two checks below.
                lblIdEmpresaAuditada.Text = idEmpresaAuditada
                idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
            End If

        End If
        ' This runs on postbacks too. Without it, paging and the redirect handlers would see 0 for
        ' both companies.
        If Not lblIdEmpresaAuditada.Text = "" Then
            idEmpresaAuditada = CInt(lblIdEmpresaAuditada.Text)
        End If
        If Not lblIdEmpresaAuditora.Text = "" Then
            idEmpresaAuditora = CInt(lblIdEmpresaAuditora.Text)
        End If

    End Sub

    ''' <param name="annoFiscal">Año fiscal del cual se requiere el periodo</param>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim bo As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim dao As New audDaoPlanAnualAuditoria
        Dim dsPeriodo As DataSet = dao.ConsultarAnnoFiscal(annoFiscal)
        ' Takes the first row only and shows the period as "FechaInicio-FechaFin". It expects the
        ' query to return at least one row for the fiscal year.
        lblPeriodoPlanAuditoria.Text = dsPeriodo.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsPeriodo.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    ''' <summary>
    ''' Carga la información de la empresa asociada al IdEmpresa ingresado
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim bo As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)

        Dim dsMisEmpresas = bo.CargarEmpresa(idEmpresa)

        ' Reads only the first row of the loaded company.
        lblNombreEmpresa.Text = dsMisEmpresas.TblEmpresa(0).nombreEmpresa

        ' A company with no auditor id is taken as its own auditor, and the audited-company
        ' caption stays hidden.
        If dsMisEmpresas.TblEmpresa(0).IsidEmpresaAuditoraNull Then
            lblIdEmpresaAuditora.Text = idEmpresa
        Else
            lblIdEmpresaAuditora.Text = dsMisEmpresas.TblEmpresa(0).idEmpresaAuditora
            lblEmpresaAuditada.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblEmpresaAuditada"))) & ": " & dsMisEmpresas.TblEmpresa(0).nombreEmpresa
            lblEmpresaAuditada.Visible = True
        End If

        ' The result is the label's text, a string. Callers convert it with CInt.
        Return lblIdEmpresaAuditora.Text
    End Function

    Private Sub ConsultarProgramacionEntidad(ByVal idEmpresaAuditada As Integer)
        Dim bo As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As DsTrabajoAudCandidato
        ' Request lookups ignore key case, so "periodoFiscal" reads the same value as
        ' "PeriodoFiscal".
        ds = bo.ConsultarProgramacionVisitasPorEntidadAuditada(idEmpresaAuditada, CInt(Request("periodoFiscal")), "")


        ' When no visits are scheduled, the grid is hidden and a localized "no programming"
        ' message appears instead.
        If ds.Tables(0).Rows.Count > 0 Then
            gvTrabajos.DataSource = ds
            gvTrabajos.DataBind()
            gvTrabajos.Visible = True
            lblNoEmpresa.Visible = False
        Else
            gvTrabajos.Visible = False
            lblNoEmpresa.Text = (String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoProgEntidad")))
            lblNoEmpresa.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Comando para el gridview de trabajos candidatos para verlos en el detalle de los trabajos candidatos
    ''' </summary>
    Protected Sub gvTrabajos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvTrabajos.RowCommand
        Try
            If e.CommandName = "VER" Then
                ' The command argument holds the id of the candidate job in the clicked row.
                Dim idTrabajo As Integer = CInt(e.CommandArgument)
                ' Opens the detail page in modify mode ("texto=Modificar") for that job, passing
                ' along the company, period and user context.
                Response.Redirect("DetallarPlanExteno.aspx?IdEmpresaAuditada=" & idEmpresaAuditada & "&IdTrabajoAudCandidato=" & idTrabajo & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idEmpresa=" & Request("IdEmpresaAuditora") & "&texto=Modificar&idUsuario=" & Request("idUsuario"))
            End If
        Catch eLN As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(eLN)
        End Try

    End Sub

    Protected Sub gvTrabajos_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvTrabajos.PageIndexChanging
        ' The grid keeps no data across postbacks, so the rows are queried again before the new
        ' page index is bound. This depends on idEmpresaAuditada having been restored in
        ' Page_Load.
        Dim bo As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As DsTrabajoAudCandidato
        ds = bo.ConsultarProgramacionVisitasPorEntidadAuditada(idEmpresaAuditada, CInt(Request("periodoFiscal")), "")
        gvTrabajos.PageIndex = e.NewPageIndex
        gvTrabajos.DataSource = ds
        gvTrabajos.DataBind()

    End Sub

    ''' <summary>
    ''' Redirecciona a la página para registrar trabajos candidatos
    ''' </summary>
    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' Opens the same detail page without a job id and with "texto=Agregar", so a new candidate
        ' job can be registered for the audited company.
        Response.Redirect("DetallarPlanExteno.aspx?idEmpresa=" & Request("IdEmpresaAuditora") & "&IdEmpresaAuditada=" & idEmpresaAuditada & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&texto=Agregar&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
