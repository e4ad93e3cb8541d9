Imports System.Web.UI
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports Com.Alvozo.Controles

Imports audCatalogos = Com.Alvozo.LogicaNegocio.audCatalogos


''' <summary>
''' Lists the audit works selected for the company and fiscal period given in the query string,
''' shows each work's follow-up state and whether it was answered, and lets the user either open the
''' follow-up page for a work or view that work's follow-ups below the list. Page_Load builds the
''' master page's menu and breadcrumb on the first request, then rebinds the works grid on every
''' request. While the grid binds, RowDataBound counts unanswered rows in contador, and Page_Load
''' checks that count right after binding. The company id survives postbacks only through
''' lblIdEmpresa's text, because page fields start fresh on each request.
''' </summary>
Public Class ListarTrabajosASupervisar
    Inherits BasePage

    ''' <summary>
    ''' Restored from lblIdEmpresa on every load, and later used by the redirect and by
    ''' CargarNombreTrabajo.
    ''' </summary>
    Private idEmpresa As Integer
    Private idTipoAuditoria As Integer
    ''' <summary>
    ''' Number of bound rows whose lblSi text is not "True", so it is only meaningful after
    ''' LlenarTrabajosAuditoria has bound the grid.
    ''' </summary>
    Dim contador = 0
    Dim parametros As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ucErroresLN.Visible = False
        If Not (IsPostBack) Then
            Dim base As EncabezadoAudap
            'Para aparecer el menú según la ruta
            base = CType(Me.Master, EncabezadoAudap)
            ' For example, IdEmpresa=5, PeriodoFiscal=2015 and idUsuario=3 give
            ' "?idEmpresa=5&moduloplaneacion=1&PeriodoFiscal=2015&idUsuario=3". A missing value
            ' concatenates as an empty string.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            base.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            base.RutaPagina("0402020401", parametros)
            If Not IsNothing(Request("IdEmpresa")) Then
                ' Implicit String-to-Integer conversion, so a non-numeric IdEmpresa throws here.
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                '3/6/2015 --modificado para que muestre el campo de Id Empresa
                lblIdEmpresa.Text = idEmpresa
            End If
            ' When IdEmpresa is absent, this stores 0, and later loads will restore that 0.
            lblIdEmpresa.Text = idEmpresa

            '3/6/2015 --modificado para que muestre el campo de Id Empresa
        End If

        ' On postbacks this is the only source of idEmpresa, since the label keeps its text across
        ' requests.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        ' Binding runs on every request so that RowDataBound refills contador before the check
        ' below.
        LlenarTrabajosAuditoria(idTipoAuditoria)

        ' True when every row reads as answered, and also when the grid has no rows at all.
        If contador = 0 Then
            Dim contrlaceso As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
            ' Records state "T" for the request's company and period, then rebuilds the menu below
            ' so it is loaded after this update.
            contrlaceso.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020403")
            '2/25/2015 -- Menú dinámico
            Dim baseEnc As EncabezadoAudap
            baseEnc = CType(Me.Master, EncabezadoAudap)
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario")
            baseEnc.CargarMenuPlaneacionAnualInternas("040202", 8, parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
        End If
    End Sub

    ''' <summary>
    ''' Shows "FechaInicio-FechaFin" from the first row; with no tables or rows, the label keeps its
    ''' previous text.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim IaudPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim objPlanAuditoria As New audDaoPlanAnualAuditoria
        Dim Data As DataSet

        Data = objPlanAuditoria.ConsultarAnnoFiscal(annoFiscal)
        If Data.Tables.Count > 0 AndAlso Data.Tables(0).Rows.Count > 0 Then
            lblPeriodoPlanAuditoria.Text = Data.Tables(0).Rows(0).Item("FechaInicio") & "-" & Data.Tables(0).Rows(0).Item("FechaFin")
        End If

    End Sub

    ''' <summary>
    ''' Reads row 0 of both result tables without checking that it exists. The returned label text
    ''' is ignored by the only caller.
    ''' </summary>
    Private Function CargarNombreTrabajo(ByVal idTrabajo As Integer)
        Dim IaudConfiguracionEmpresa As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim configuracionEmpresa = IaudConfiguracionEmpresa.CargarProceso(idTrabajo)
        Dim nombreEmpresa = IaudConfiguracionEmpresa.CargarEmpresa(idEmpresa)

        lblNombreEmpresa.Text = nombreEmpresa.TblEmpresa(0).nombreEmpresa

        If configuracionEmpresa.TblTrabajosAuditoria(0).IsidTrabajoAuditoriaNull Then
            ' Falls back to the raw request value, HTML-encoded before display.
            lblProcesoAuditado.Text = Server.HtmlEncode(Request("IdTrabajoAuditoria"))
        Else
            lblProcesoAuditado.Text = CType(GetGlobalResourceObject("idioma", "lblTrabajoAuditoria") & ": ", String) & configuracionEmpresa.TblTrabajosAuditoria(0).NombreTrabajoAuditoria
            lblProcesoAuditado.Visible = True
        End If
        Return lblProcesoAuditado.Text
    End Function

    ''' <summary>
    ''' Both branches store the id, but the name label is hidden when no company row comes back.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicioEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds As DsEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)
        If ds.TblEmpresa.Count > 0 Then
            lblIdEmpresa.Text = idEmpresa
            lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
        Else
            lblIdEmpresa.Text = idEmpresa
            lblNombreEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Filters follow-ups by work, plus the company and period from the request. With no rows, it
    ''' hides the grid and shows the resource message instead.
    ''' </summary>
    Private Sub llenarSeguimientos(ByVal idTrabajoAuditoria As Integer)
        Dim objSeguimiento As New audDaoSeguimiento
        Dim Data As DsSeguimiento

        Data = objSeguimiento.ConsultarSeguimientos(idTrabajoAuditoria, CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))
        If (Data.Tables(0).Rows.Count <= 0) Then
            gvSeguimientos.Visible = False
            lblNoSeguimiento.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoSeguimiento"))
            lblNoSeguimiento.Visible = True
        Else
            lblNoSeguimiento.Visible = False
            gvSeguimientos.DataSource = Data
            gvSeguimientos.DataBind()
            gvSeguimientos.Visible = True
        End If
    End Sub

    Private Sub LlenarTrabajosAuditoria(ByVal idTipoAuditoria As Integer)
        Dim IaudPlaneacionAuditoria As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        ' Passes the request strings directly, so the list always reflects the query string rather
        ' than idEmpresa.
        Dim trabajosAuditoria = IaudPlaneacionAuditoria.ConsultartrabajosSeleccionados(Request("periodoFiscal"), Request("idEmpresa"))

        If idTipoAuditoria > 0 Then
            Panel1.Visible = True
        End If

        gvListaTrabajos.DataSource = trabajosAuditoria
        gvListaTrabajos.DataBind()
        gvListaTrabajos.Visible = True

    End Sub


    Protected Sub gvListaFactoresProceso_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaTrabajos.RowCommand
        Try
            ' CommandArgument carries the work id in both commands.
            If e.CommandName = "RESPONDER" Then

                ' Redirects to the follow-up page, reusing the same query parameters plus
                ' idTrabajo.
                Response.Redirect("SeguimientoAuditorias.aspx?idEmpresa=" + CStr(idEmpresa) + "&idTrabajo=" & e.CommandArgument & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idUsuario=" & Request("idUsuario"))
            ElseIf e.CommandName = "VER" Then

                ' Changes the selected-row style only; no row is selected here.
                gvListaTrabajos.SelectedRowStyle.BackColor = Color.Blue
                gvListaTrabajos.SelectedRowStyle.ForeColor = Color.Red
                ' Fills the follow-up grid first, then the work and company labels for the same
                ' id.
                llenarSeguimientos(e.CommandArgument)
                CargarNombreTrabajo(e.CommandArgument)
            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)

        End Try
    End Sub

    Protected Sub gvListaTrabajos_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListaTrabajos.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblsi = CType(e.Row.FindControl("lblSi"), Label)
            Dim lblrespondido = CType(e.Row.FindControl("lblRespondido"), Label)
            Dim lblresponder = CType(e.Row.FindControl("lblResponder"), Label)
            Dim lblNombreEstado = CType(e.Row.FindControl("lblestadoseguimiento"), Label)
            Dim lblNombreTrabajoAuditoria = CType(e.Row.FindControl("lblTrabajoAuditoria"), Label)

            Dim objSeguimiento As New audDaoSeguimiento
            Dim Data As DsSeguimiento
            ' Runs one query per data row, keyed by the work name shown in lblTrabajoAuditoria.
            Data = objSeguimiento.ReporteEstadoSeguimientos(CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")), lblNombreTrabajoAuditoria.Text)

            If Data.TblSeguimiento.Rows.Count > 0 Then


                ' Only codes "I", "E" and "T" are translated; any other code leaves the label as
                ' bound.
                If (Data.TblSeguimiento.Item(0).estado = "I") Then
                    lblNombreEstado.Text = String.Format(GetGlobalResourceObject("Idioma", "I"))
                End If
                If (Data.TblSeguimiento.Item(0).estado = "E") Then
                    lblNombreEstado.Text = String.Format(GetGlobalResourceObject("Idioma", "E"))
                End If

                If (Data.TblSeguimiento.Item(0).estado = "T") Then
                    lblNombreEstado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblTerminadoM"))
                    ' Once a work is in state "T", its lnkAgregar link is hidden.
                    CType(e.Row.FindControl("lnkAgregar"), LinkButton).Visible = False
                End If

            End If

            ' The bound flag arrives as text, so only the exact string "True" counts as answered;
            ' every other row raises contador, which blocks the state update in Page_Load.
            If lblsi.Text = "True" Then
                lblrespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))

            Else
                lblrespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                contador = contador + 1
            End If

        End If
    End Sub


End Class
