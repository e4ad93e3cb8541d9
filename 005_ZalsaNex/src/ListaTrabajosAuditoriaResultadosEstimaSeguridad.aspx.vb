Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Core.Seguridad.Dao

Partial Public Class ListaTrabajosAuditoriaResultadosEstimaSeguridad
    Inherits BasePage
    ''' <summary>
    ''' Page-level fields live for a single request only; idEmpresa is filled in Page_Load on the
    ''' first visit, and idTipoAuditoria is refreshed from the dropdown on every request.
    ''' </summary>
    Private idEmpresa As Integer
    Private idEstudio As Integer
    Private idTipoAuditoria As Integer
    Private idCategoriaRiesgo As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The error control is hidden at the start of every request, so it shows only when the
        ' grid's row-command handler fails in the current request.
        ucErroresLN.Visible = False
        If Not IsPostBack Then

            Dim masterpage As EncabezadoAudap
            masterpage = Master

            Dim ruta As String
            ' The query string keeps the company, fiscal period and user, and the menu and
            ' breadcrumb pass it on to the pages they link to.
            ruta = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" +
            Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")

            masterpage.CargarMenuPlaneacionAnualInternas("040202", 8, ruta, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
            masterpage.RutaPagina("0402020202", ruta)
            ' The company-dependent loading runs only when IdEmpresa is in the query string;
            ' without it the dropdown, grid and labels stay unbound.
            If Not IsNothing(Request("IdEmpresa")) Then


                idEmpresa = CInt(Request("IdEmpresa"))
                ' This binds the audit-type dropdown and then fills the job grid for the first
                ' listed type.
                CargarTipoAuditorias()
                CargarNombreEmpresa(idEmpresa)
                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))

                lblIdEmpresa.Text = idEmpresa
                Dim daoestados As New audDaoEstadosPlaneacion
                Dim dataestados As DataSet = daoestados.ConsultarMaximopasoTerminadointernas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
                ' The highest completed planning step for this company and fiscal period is
                ' compared with the step given in the query parameter "id". For example, with
                ' maximo 3 and id 5, the step is marked "T" and the menu is rebuilt.
                If dataestados.Tables(0).Rows(0)("maximo") < Request("id") Then

                    Dim daosite As SiteMapDao = SiteMapDao.ObtenerInstancia()
                    daosite.ActualizarEstadosPlaneacionAnualInternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040202", "0402020301")

                    Dim rutaper As String
                    rutaper = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" +
                    Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")


                    ' The menu is built again after the update so that it shows the newly finished
                    ' step.
                    masterpage.CargarMenuPlaneacionAnualInternas("040202", 8, rutaper, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                End If

            End If

            If lblIdEmpresa.Text <> "" Then
                idEmpresa = CInt(lblIdEmpresa.Text)
            End If




        End If
        ' This runs on every request. On a postback the dropdown has already been restored before
        ' Load, so change handlers see the current choice. An empty selection leaves the value at
        ' 0.
        Integer.TryParse(drpTipoAuditoria.SelectedValue, idTipoAuditoria)


    End Sub
    ''' <summary>
    ''' Only the first row is read, and the label shows the start and end dates joined by a hyphen.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim planAnualAuditoriaDao As audDaoPlanAnualAuditoria
        Dim planAnualAuditoriaLN As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        planAnualAuditoriaDao = New audDaoPlanAnualAuditoria
        Dim data As DataSet = planAnualAuditoriaDao.ConsultarAnnoFiscal(annoFiscal)

        lblPeriodoPlanAuditoria.Text = data.Tables(0).Rows(0)("FechaInicio") & "-" & data.Tables(0).Rows(0)("FechaFin")

    End Sub

    ''' <summary>
    ''' The grid is always bound and shown. The panel appears only when a positive audit type
    ''' returns at least one job; otherwise the localized no-data message is shown instead.
    ''' </summary>
    Private Sub LlenarTrabajosAuditoria(ByVal idTipoAuditoria As Integer)
        Dim trabajoAuditoriaLN As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim trabajoAuditoriaDao = New audDaoTrabajoAuditoria
        Dim trabajatoAuditoriaDS As DsTrabajosAuditoria = trabajoAuditoriaDao.ConsultarTrabajosAuditoriaseleccionadosparaplan(idTipoAuditoria, CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))


        If idTipoAuditoria > 0 And trabajatoAuditoriaDS.Tables(0).Rows.Count > 0 Then
            Panel1.Visible = True
            lblnoRespondeTotalCuestionarios.Visible = False
        Else
            lblnoRespondeTotalCuestionarios.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblnoRespondeTotalCuestionarios")))
            lblnoRespondeTotalCuestionarios.Visible = True
            Panel1.Visible = False
        End If


        gvListaTrabajosAudInterna.DataSource = trabajatoAuditoriaDS
        gvListaTrabajosAudInterna.DataBind()
        gvListaTrabajosAudInterna.Visible = True
    End Sub

    ''' <summary>
    ''' The header of the grid's second column (index 1) is replaced with the name of the first
    ''' audit-type row returned for the given id.
    ''' </summary>
    Protected Sub CargarTipoAuditoriasGrid(ByVal IdTipoauditoria As Integer)
        Dim planAnualAuditoriaLN As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim data As DsTiposAuditoria = planAnualAuditoriaLN.ConsultarTiposAuditoria(IdTipoauditoria)

        gvListaTrabajosAudInterna.Columns(1).HeaderText = data.TipoAuditoria(0).NombreAuditoria

    End Sub

    Protected Sub CargarTipoAuditorias()
        Dim tipoAuditoriaDao As New audDaoTipoAuditoria
        Dim tipoAuditoriaDS As DsTiposAuditoria = tipoAuditoriaDao.ConsultarTipoAuditoriaPlaneacionInternas(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))

        drpTipoAuditoria.DataSource = tipoAuditoriaDS
        drpTipoAuditoria.DataTextField = tipoAuditoriaDS.TipoAuditoria.NombreAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataValueField = tipoAuditoriaDS.TipoAuditoria.idTipoAuditoriaColumn.ColumnName
        drpTipoAuditoria.DataBind()
        ' An empty dropdown passes 0, which makes LlenarTrabajosAuditoria show the no-data
        ' message.
        LlenarTrabajosAuditoria(If(drpTipoAuditoria.SelectedValue = "", 0, CInt(drpTipoAuditoria.SelectedValue)))


    End Sub

    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicio As Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim empresaDS As DsEmpresa = servicio.CargarEmpresa(idEmpresa)
        ' When the company is not found, both the caption label and the name label are hidden
        ' rather than left blank.
        If empresaDS.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = empresaDS.TblEmpresa(0).nombreEmpresa
        Else
            lblNombreEmpresa.Visible = False
            lblNomEmpresa.Visible = False
        End If

    End Sub

    Protected Sub gvListaTrabajosAudInterna_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaTrabajosAudInterna.RowCommand
        Try

            If e.CommandName = "RESULTADOS" Then
                Dim trabajoAuditoria As Integer, idEmpresaTrabajo As Integer
                ' CommandArgument holds the clicked row's index, and the grid's DataKeys value at
                ' that index is the audit job id.
                trabajoAuditoria = System.Convert.ToInt32(gvListaTrabajosAudInterna.DataKeys(CInt(e.CommandArgument)).Value)
                idEmpresaTrabajo = CInt(Request("IdEmpresa"))
                idTipoAuditoria = CInt(drpTipoAuditoria.SelectedValue)
                ' The redirect carries the job, company, audit type, fiscal period and user on to
                ' the prioritization page.
                Response.Redirect("PriorizacionInterna.aspx?IdTrabajoAuditoria=" & trabajoAuditoria & "&IdEmpresa=" & idEmpresaTrabajo & "&IdTipoAuditoria=" & idTipoAuditoria & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") _
                     & "&idUsuario=" & Request("idUsuario"))

            End If

        Catch ex As Exception
            ' Any exception raised while handling the command only makes the error control
            ' visible.
            ucErroresLN.Visible = True
        End Try
    End Sub

    Private Sub drpTipoAuditoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged
        ' The list is reloaded for the newly selected type. CargarTipoAuditoriasGrid then uses
        ' idTipoAuditoria, which Page_Load already set from this same selection.
        LlenarTrabajosAuditoria(CInt(drpTipoAuditoria.SelectedValue))
        CargarTipoAuditoriasGrid(idTipoAuditoria)
    End Sub
End Class
