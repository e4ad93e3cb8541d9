Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports System.Web.UI.WebControls.Button

Public Class SeguimientoAuditorias
    Inherits BasePage
    Dim idEmpresa As Int32
    Dim idTrabajo As Int32
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Controls are filled only on the first request; on postbacks they keep their values
        ' through view state, so these lookups are not repeated.
        If (Not IsPostBack) Then
            If Not (IsNothing(Request("IdEmpresa"))) Then
                Dim masterpage As EncabezadoAudap = Master
                ' The same query string (company, planning flag, fiscal period, user) is passed to
                ' both the planning menu and the page path so that links keep the current context.
                Dim modulo As String = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
                masterpage.CargarMenuPlaneacionAnualInternas("040202", 8, modulo, Request("PeriodoFiscal"), Request("IdEmpresa"))
                masterpage.RutaPagina("0402020401", modulo)
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(idEmpresa)
                ' The company id is stored in a label so it survives postbacks, because the
                ' instance fields start empty on every request.
                lblIdEmpresa.Text = idEmpresa
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                ' The previous progress is loaded from the query string values, which include
                ' idTrabajo, even though the job name itself is loaded further below.
                CargarEstadoAnterior()
            End If
            If Not (IsNothing(Request("IdTrabajo"))) Then
                idTrabajo = Request("IdTrabajo")
                CargarTrabajo(idTrabajo)
            End If
        End If
        ' Restores idEmpresa on every request, postbacks included; btnGuardar_Click relies on it
        ' when it builds the redirect back to the list.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        ' Runs on every request, so the save button is disabled again on each postback for the
        ' read-only profiles.
        ValidarPermisosSoloLectura()
    End Sub
    Sub ValidarPermisosSoloLectura()
        Dim objSesion As Sesion = CType(Session.Item(WebCambios.DATOS_SESION), Sesion)
        Dim objUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfilUsuario = objUsuario.PerfilUsuario(objSesion.IdUsuario, Request("idEmpresa"), 0)
        Dim EstadoPlan As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dsPlanAnual As DataSet = EstadoPlan.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        ' A user with no profile for this company is sent away; Response.Redirect with only a URL
        ' ends the response, so the profile check below is not reached.
        If dsPerfilUsuario.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only the first profile row is checked, and Consultor, Lider_del_equipo and
        ' Gestor_de_empresa can view the page but cannot save.
        If (dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa) Then
            btnGuardar.Enabled = False
        End If
    End Sub
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim objPlanAnual As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim objPlanAnualImpl As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = objPlanAnualImpl.ConsultarAnnoFiscal(annoFiscal)
        ' Shows the fiscal period as start and end dates joined by a dash, taken from the first
        ' returned row.
        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0)("FechaInicio") & "-" & ds.Tables(0).Rows(0)("FechaFin")
    End Sub
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim objConfEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.ConfiguracionEmpresa)
        Dim ds = objConfEmpresa.CargarEmpresa(idEmpresa)
        ' If the company is not found, the name label is hidden instead of showing a blank.
        If ds.TblEmpresa.Count > 0 Then
            lblNombreEmpresa.Text = ds.TblEmpresa.Item(0).nombreEmpresa

        Else
            lblNombreEmpresa.Visible = False
        End If
    End Sub
    Private Sub CargarTrabajo(ByVal idTrabajoAudCandidato As Integer)
        Dim objplanaudi As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        Dim ditrabajos As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoTrabajoCandidatoAud()
        Dim dstrabajo As DsTrabajoAudCandidato = ditrabajos.ConsultarDatosBasicosTrabajoCandidatoAuditoriaPorProceso(idTrabajoAudCandidato, Request("periodoFiscal"), Request("idEmpresa"))
        ' The job name box stays empty when no candidate job matches the id, period and company.
        If (dstrabajo.TblTrabajoAudCandidato.Count > 0) Then
            txtTrabajoAuditoria.Text = dstrabajo.TblTrabajoAudCandidato.Item(0).nombreTrabajo
        End If
    End Sub
    Private Sub CargarEstadoAnterior()
        Dim oDaoPorSeguimiento As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoSeguimiento
        Dim dsEstadoSeguimiento = oDaoPorSeguimiento.ReporteEstadoSeguimientos(Request("idEmpresa"), Request("periodoFiscal"), Request("idTrabajo"))

        ' When a follow-up exists, the first returned row supplies the previous percentage, and
        ' the pending share is its complement: a previous value of 40 shows 60 pending.
        If dsEstadoSeguimiento.TblSeguimiento.Rows.Count > 0 Then

            txtPorcentajeAvanceAnterior.Text = dsEstadoSeguimiento.TblSeguimiento(0).porcentajeAvance
            txtPorcentajeAvancePendiente.Text = 100 - (dsEstadoSeguimiento.TblSeguimiento(0).porcentajeAvance)
        End If
    End Sub

    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim objSesion As Sesion = CType(Session.Item(WebCambios.DATOS_SESION), Sesion)
        Dim idUsuario As Integer
        idUsuario = objSesion.IdUsuario
        Dim dsSeguimiento As New DsSeguimiento


        ' The dataset carries a single new row, so every assignment below targets index 0.
        Dim fila As DsSeguimiento.tblSeguimientoRow = dsSeguimiento.TblSeguimiento.NewTblSeguimientoRow()
        dsSeguimiento.TblSeguimiento.AddTblSeguimientoRow(fila)
        ' A missing job id is saved as 0.
        If Request("idTrabajo") <> "" Then
            dsSeguimiento.TblSeguimiento(0).idTrabajoAuditoria = Request("idTrabajo")
        Else
            dsSeguimiento.TblSeguimiento(0).idTrabajoAuditoria = 0
        End If
        ' The timestamp is today's date, two spaces and the long time string, both formatted with
        ' the current culture.
        dsSeguimiento.TblSeguimiento(0).fechaseguimiento = Date.Today & "  " & Date.Now.ToLongTimeString
        dsSeguimiento.TblSeguimiento(0).porcentajeAvance = txtPorcentajeAvance.Text
        dsSeguimiento.TblSeguimiento(0).descripcionAvance = txtDescripcionAvance.Text
        dsSeguimiento.TblSeguimiento(0).comentarios = txtComentarios.Text
        dsSeguimiento.TblSeguimiento(0).idSupervisor = idUsuario
        'Estados
        If CInt(txtPorcentajeAvance.Text) = 0 Then lblValorEstado.Text = "I"
        If (CInt(txtPorcentajeAvance.Text) > 0 And CInt(txtPorcentajeAvance.Text) < 100) Then lblValorEstado.Text = "E"
        If CInt(txtPorcentajeAvance.Text) = 100 Then lblValorEstado.Text = "T"
        dsSeguimiento.TblSeguimiento(0).estado = lblValorEstado.Text
        ' Progress may not go backwards: with 40 stored and 30 entered, the warning is shown and
        ' nothing is saved; an equal value is accepted.
        If CInt(txtPorcentajeAvance.Text) < CInt(txtPorcentajeAvanceAnterior.Text) Then
            lblMayorPorcentaje.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMayorPorcentaje")))
            lblMayorPorcentaje.Visible = True
            lblExito.Visible = False
            Exit Sub
        End If
        Dim objTrabajo As Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.audPlaneacionAuditoria)
        lblMayorPorcentaje.Visible = False
        ' The follow-up row is saved together with the company and fiscal period taken from the
        ' query string.
        objTrabajo.GuardarSeguimientos(dsSeguimiento, Request("idEmpresa"), Request("periodoFiscal"))
        lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
        lblExito.Visible = True
        ' After saving, the user is returned to the supervision list with the same company, period
        ' and user parameters.
        Response.Redirect("ListarTrabajosASupervisar.aspx" + "?IdEmpresa=" & idEmpresa & "&moduloplaneacion=1" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))

    End Sub
End Class
