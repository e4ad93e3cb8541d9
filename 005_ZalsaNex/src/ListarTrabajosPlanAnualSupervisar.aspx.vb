Imports ZalsaNex.Global_asax
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Data
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria

''' <summary>
''' Code-behind that lists the annual-plan audit jobs scheduled for one audited company, shows each
''' job's follow-up state, and either lists a job's follow-ups in a second grid or redirects to the
''' follow-up page.
''' </summary>
Public Class ListarTrabajosPlanAnualSupervisar
    Inherits BasePage
    ''' <summary>
    ''' Page fields start empty on every request, so Page_Load restores this from
    ''' lblIdEmpresaAuditada; the paging handler then reads it.
    ''' </summary>
    Dim idEmpresaAuditada As Integer
    Dim idEmpresaAuditora As Integer
    ''' <summary>
    ''' Untyped counter, incremented in gvTrabajos_RowDataBound for each bound row whose lblSi text
    ''' is not "True"; it restarts at 0 with each request's page instance.
    ''' </summary>
    Dim contador = 0


    ''' <summary>
    ''' Menu, breadcrumb, company data, job grid and fiscal period load only on the first request;
    ''' on every request the company ids are read back from the labels.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False

        If Not IsPostBack Then

            Dim m_EncabezadoAudap As EncabezadoAudap
            m_EncabezadoAudap = Me.Master
            Dim strQueryString As String = "?idEmpresa=" & Request("IdEmpresaAuditora") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            ' CInt turns a missing parameter into 0, but a non-numeric PeriodoFiscal or
            ' IdEmpresaAuditora throws here.
            m_EncabezadoAudap.CargarMenuPlaneacionAnualExternas("040201", 8, strQueryString, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresaAuditora")))
            m_EncabezadoAudap.RutaPagina("0402010401", strQueryString)
            ' Without IdEmpresaAuditada nothing is loaded, both id labels stay empty and the
            ' fields below stay 0.
            If Not IsNothing(Request("IdEmpresaAuditada")) Then
                idEmpresaAuditada = Request("IdEmpresaAuditada")
                ' The return is the auditor id: for company 15 with auditor 3 the label gets "3";
                ' for company 3 with no auditor it also gets "3".
                lblIdEmpresaAuditora.Text = CargarNombreEmpresa(idEmpresaAuditada)

                ' Loads the record for the id now in lblIdEmpresaAuditora, so lblNombreEmpresa
                ' ends up with that company's name and the auditor label is set again from that
                ' record.
                Me.CargarNombreEmpresa(CInt(Me.lblIdEmpresaAuditora.Text))
                ConsultarProgramacionEntidad(idEmpresaAuditada)
                Me.CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                ' The labels carry both ids through view state into postbacks, where the checks
                ' below restore the fields.
                lblIdEmpresaAuditada.Text = idEmpresaAuditada
                idEmpresaAuditora = lblIdEmpresaAuditora.Text
            End If
        End If
        ' An empty label is skipped, leaving the field at 0.
        If (Me.lblIdEmpresaAuditada.Text <> "") Then
            idEmpresaAuditada = CInt(Me.lblIdEmpresaAuditada.Text)
        End If
        If (Me.lblIdEmpresaAuditora.Text <> "") Then
            idEmpresaAuditora = CInt(Me.lblIdEmpresaAuditora.Text)

        End If
    End Sub

    ''' <summary>
    ''' Shows the plan period as the first row's FechaInicio, a dash, then FechaFin; the string
    ''' query value is converted to Integer when passed in, and an empty result table throws on
    ''' Rows(0).
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim m_interfazPlaneacion As audPlaneacionAuditoria.IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim daoPlanAnualAuditoria = New audDaoPlanAnualAuditoria
        Dim dsfiscal As DataSet = daoPlanAnualAuditoria.ConsultarAnnoFiscal(annoFiscal)
        Me.lblPeriodoPlanAuditoria.Text = dsfiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dsfiscal.Tables(0).Rows(0).Item("FechaFin")

    End Sub


    ''' <summary>
    ''' Declared without a return type, so it returns the auditor-id label text as Object; it also
    ''' fills lblNombreEmpresa from the first TblEmpresa row.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim objLN As audConfiguracionEmpresa.IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), audConfiguracionEmpresa.IaudConfiguracionEmpresa)
        Dim dsParam As DsEmpresa = objLN.CargarEmpresa(idEmpresa)
        Me.lblNombreEmpresa.Text = dsParam.TblEmpresa(0).nombreEmpresa
        ' With no auditor on record the company's own id stands as the auditor id and the
        ' audited-company caption stays hidden.
        If dsParam.TblEmpresa(0).IsidEmpresaAuditoraNull Then
            Me.lblIdEmpresaAuditora.Text = idEmpresa
        Else
            lblIdEmpresaAuditora.Text = dsParam.TblEmpresa(0).idEmpresaAuditora
            Me.lblEmpresaAuditada.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEmpresaporAuditar")) & ": " & dsParam.TblEmpresa(0).nombreEmpresa
            Me.lblEmpresaAuditada.Visible = True
        End If
        Return Me.lblIdEmpresaAuditora.Text
    End Function

    ''' <summary>
    ''' Binds gvTrabajos when jobs exist; an empty result hides the grid and shows the localized
    ''' no-programming message instead.
    ''' </summary>
    Private Sub ConsultarProgramacionEntidad(ByVal idEmpresaAuditada As Integer)

        Dim objLN As audPlaneacionAuditoria.IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        ' Only the audited id comes from the caller; period and auditor are taken from the query
        ' string.
        Dim dsProgramacion As DsTrabajoAudCandidato = objLN.ConsultarProgramacionVisitasPorEntidadAuditada(idEmpresaAuditada, Request("periodoFiscal"), Request("idEmpresaAuditora"))
        If dsProgramacion.Tables(0).Rows.Count > 0 Then
            gvTrabajos.DataSource = dsProgramacion
            gvTrabajos.DataBind()
            gvTrabajos.Visible = True
            lblNoEmpresa.Visible = False
        Else
            gvTrabajos.Visible = False
            lblNoEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoProgEntidad"))
            lblNoEmpresa.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' SEGUIMIENTO leaves the page, VER fills the lower grid and job caption; only
    ''' ExceptionLogicaNegocio is shown in ucErroresLN, other exceptions propagate.
    ''' </summary>
    Protected Sub gvTrabajos_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvTrabajos.RowCommand
        Try
            If (e.CommandName = "SEGUIMIENTO") Then
                ' CommandArgument is the job id; the other values are copied from the current
                ' query string, with the auditor passed on as idEmpresa.
                Response.Redirect("SeguimientoAuditoriasExternas.aspx?idEmpresa=" & Request("idEmpresaAuditora") & "&idempresaAuditada=" & Request("idEmpresaAuditada") & "&idTrabajo=" & e.CommandArgument & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            ElseIf (e.CommandName = "VER") Then
                ' Only the selected-row style colours change; SelectedIndex is not set by this
                ' handler.
                gvTrabajos.SelectedRowStyle.BackColor = Drawing.Color.Blue
                gvTrabajos.SelectedRowStyle.ForeColor = Drawing.Color.Red
                ' CommandArgument is converted to Integer implicitly, so a non-numeric value
                ' throws an exception the Catch does not handle.
                llenarSeguimientos(e.CommandArgument)
                CargarNombreTrabajo(e.CommandArgument)
            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Lists follow-ups for one job, filtered by the audited company, auditor and period taken from
    ''' the query string; an empty result swaps the grid for a localized message.
    ''' </summary>
    Private Sub llenarSeguimientos(ByVal idTrabajoAuditoria As Integer)

        Dim objLN As audPlaneacionAuditoria.IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim daoSeguimiento As audDaoSeguimiento = New audDaoSeguimiento
        Dim dsSeguimiento As DsSeguimientoExternas = daoSeguimiento.ConsultarSeguimientosExternasporIdTrabajo(Request("idEmpresaAuditada"), idTrabajoAuditoria, Request("idEmpresaAuditora"), Request("periodoFiscal"))
        If dsSeguimiento.Tables(0).Rows.Count > 0 Then
            lblNoSeguimiento.Visible = False
            gvSeguimientos.DataSource = dsSeguimiento
            gvSeguimientos.DataBind()
            gvSeguimientos.Visible = True
        Else

            gvSeguimientos.Visible = False
            lblNoSeguimiento.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoSeguimiento"))
            lblNoSeguimiento.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Returns the caption text as Object after setting lblProcesoAuditado from the job's first
    ''' TblTrabajoAudCandidato row.
    ''' </summary>
    Private Function CargarNombreTrabajo(ByVal idTrabajo As Integer)

        Dim objLN As audPlaneacionAuditoria.IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim dsTrabajoAndidato As DsTrabajoAudCandidato = objLN.ConsultarDatosBasicosTrabajoCandidatoAuditoria(idTrabajo)

        ' When the job id column is null, the caption falls back to the HTML-encoded
        ' IdTrabajoAuditoria query value and its visibility is left unchanged.
        If dsTrabajoAndidato.TblTrabajoAudCandidato(0).IsidTrabajoAudCandidatoNull Then
            Me.lblProcesoAuditado.Text = Server.HtmlEncode(Request("IdTrabajoAuditoria"))

        Else
            Me.lblProcesoAuditado.Text = GetGlobalResourceObject("idioma", "lblTrabajoAuditoria") & ": " & dsTrabajoAndidato.TblTrabajoAudCandidato(0).nombreTrabajo
            Me.lblProcesoAuditado.Visible = True
        End If
        Return Me.lblProcesoAuditado.Text
    End Function
    ''' <summary>
    ''' The grid keeps no data source between requests, so the page is re-queried with
    ''' idEmpresaAuditada; Page_Load runs before this event and has already restored it from its
    ''' label.
    ''' </summary>
    Protected Sub gvTrabajos_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvTrabajos.PageIndexChanging
        Dim Objeto As audPlaneacionAuditoria.IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), audPlaneacionAuditoria.IaudPlaneacionAuditoria)
        Dim dsProgramacion As DsTrabajoAudCandidato = Objeto.ConsultarProgramacionVisitasPorEntidadAuditada(Me.idEmpresaAuditada, Request("periodoFiscal"), Request("idEmpresaAuditora"))
        gvTrabajos.PageIndex = e.NewPageIndex
        gvTrabajos.DataSource = dsProgramacion
        gvTrabajos.DataBind()


    End Sub

    ''' <summary>
    ''' For each data row, queries the follow-up status of the job named in lblTrabajoAuditoria, so
    ''' binding a page runs one status query per row.
    ''' </summary>
    Protected Sub gvTrabajos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvTrabajos.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblCumpli As Label
            Dim lbllt As Label
            Dim lblestadoTrabajo As Label
            Dim LblSi As Label = CType(e.Row.FindControl("lblSi"), Label)
            lblCumpli = CType(e.Row.FindControl("lblRespondido"), Label)
            lbllt = CType(e.Row.FindControl("lblResponder"), Label)
            lblestadoTrabajo = CType(e.Row.FindControl("lblestadoseguimiento"), Label)
            Dim lblTrabajo As Label = CType(e.Row.FindControl("lblTrabajoAuditoria"), Label)
            Dim AudDaoSeguimiento As New audDaoSeguimiento
            Dim estado As DsSeguimientoExternas = AudDaoSeguimiento.ReporteEstadoSeguimientosExternas(Request("periodoFiscal"), Request("IdEmpresaAuditora"), lblTrabajo.Text)
            ' A job with no follow-up rows shows the same text as state "I".
            If estado.TblSeguimiento.Rows.Count = 0 Then
                lblestadoTrabajo.Text = String.Format(GetGlobalResourceObject("Idioma", "I"))
            Else
                ' Only the first status row is read; a code other than I, E or T leaves
                ' lblestadoseguimiento as bound.
                If estado.TblSeguimiento(0).estado = "I" Then
                    lblestadoTrabajo.Text = String.Format(GetGlobalResourceObject("Idioma", "I"))
                End If
                If estado.TblSeguimiento(0).estado = "E" Then
                    lblestadoTrabajo.Text = String.Format(GetGlobalResourceObject("Idioma", "E"))
                End If
                ' A finished job ("T") also hides the row's lnkAgregar link.
                If estado.TblSeguimiento(0).estado = "T" Then
                    lblestadoTrabajo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblTerminadoM"))
                    Dim lnk2 As LinkButton = CType(e.Row.FindControl("lnkAgregar"), LinkButton)
                    lnk2.Visible = False
                End If
            End If

            ' Compliance text comes from the bound text of lblSi: exactly "True" shows Yes,
            ' anything else, including empty, shows No and is counted.
            If LblSi.Text = "True" Then
                lblCumpli.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblCumpli.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                contador = contador + 1


            End If
        End If
    End Sub


End Class
