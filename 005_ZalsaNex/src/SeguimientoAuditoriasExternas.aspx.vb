Imports Com.Alvozo.AccesoDatos.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.Comunes

Public Class SeguimientoAuditoriasExternas
    Inherits BasePage

    Protected WithEvents lblIdEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblNombreEmpresa As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblSeguimientoAuditorias As Global.System.Web.UI.WebControls.Label
    Protected WithEvents ucErroresLN As Global.ZalsaNex.UCErroresLogicaNegocio
    Protected WithEvents lblPeriodoAuditoria As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblPeriodoPlanAuditoria As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblExito As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblTrabajoAuditoria As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtTrabajoAuditoria As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lblPorcentajeAvanceanterior As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtPorcentajeAvanceAnterior As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lblValorEstado As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblPorcentajeAvancePendiente As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtPorcentajeAvancePendiente As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents lblPorcentajeAvance As Global.System.Web.UI.WebControls.Label
    Protected WithEvents rvtxtPorcentajeAvance As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents txtPorcentajeAvance As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rvporcentasolonumeros As Global.System.Web.UI.WebControls.RegularExpressionValidator
    Protected WithEvents Rangoporcentaje As Global.System.Web.UI.WebControls.RangeValidator
    Protected WithEvents ValidationSummary1 As Global.System.Web.UI.WebControls.ValidationSummary
    Protected WithEvents lblMayorPorcentaje As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblDescripcionAvance As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtDescripcionAvance As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents rfvDescripcionAvance As Global.System.Web.UI.WebControls.RequiredFieldValidator
    Protected WithEvents cvDescripcionAvance As Global.System.Web.UI.WebControls.CustomValidator
    Protected WithEvents lblDescripcionAvance1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents txtComentarios As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnGuardar As Global.System.Web.UI.WebControls.Button

    Private idEmpresa As Integer
    Private idTrabajo As Integer
    Private parametros As String

    ''' <summary>
    ''' On the first request only, it loads the header menu, breadcrumb, company name, fiscal
    ''' period, previous progress and job name from the query string. On every request, it restores
    ''' idEmpresa and reapplies the read-only rules.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then

                Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)

                ' This same query string, with moduloplaneacion fixed at 2, is passed to both the
                ' menu and the breadcrumb so their links carry the company, fiscal period and user
                ' along.
                parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2" + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")

                encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, parametros, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                encabezado.RutaPagina("0402010401", parametros)

                ' The id is also written to lblIdEmpresa so that postbacks, which do not run this
                ' block, can read it back at the end of Page_Load.
                idEmpresa = CInt(Request("IdEmpresa"))
                CargarNombreEmpresa(idEmpresa)

                lblIdEmpresa.Text = CStr(idEmpresa)

                CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))

                ' Previous progress is read straight from the request, including idTrabajo, so it
                ' does not depend on the job block below having run.
                CargarEstadoAnterior()
            End If

            ' Sits outside the IdEmpresa check, so a job name is shown even when no company id is
            ' given.
            If Not IsNothing(Request("IdTrabajo")) Then
                idTrabajo = CInt(Request("IdTrabajo"))
                CargarTrabajo(idTrabajo)
            End If
        End If

        ' Instance fields start empty on each request, so on postbacks idEmpresa comes back from
        ' the label text kept in view state; an empty label leaves it at 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        ValidarPermisosSoloLectura()
    End Sub

    ''' <summary>
    ''' Disables the save button for read-only profiles and for plans marked as finished, and sends
    ''' users with no profile for this company to the no-permission page.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()

        Dim daoUsuario As New DaoUsuario()
        'Obtenemos el perfil del usuario actual
        Dim sesionActual As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)

        Dim dsPerfilUsr As DataSet = daoUsuario.PerfilUsuario(sesionActual.IdUsuario, CInt(Request("idEmpresa")), 0)

        Dim daoPlanAuditoria As audDaoEstadosPlaneacion = New audDaoEstadosPlaneacion()
        Dim tablaPlan As DataSet
        tablaPlan = daoPlanAuditoria.ConsultarEstadoDeplanExternas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")))
        'la empresa  no pertenece al cliente logueado
        If dsPerfilUsr.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with only a URL ends the request, so the Rows(0) reads below run
            ' only when a profile row exists.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked; company manager, team leader and consultant can
        ' view the page but not save.
        If (dsPerfilUsr.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfilUsr.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsr.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor) Then
            btnGuardar.Enabled = False

        End If
        If tablaPlan.Tables(0).Rows.Count > 0 Then
            ' The flag is compared to both 1 and True so either a numeric or a boolean column
            ' value marks the plan as finished.
            If tablaPlan.Tables(0).Rows(0)("terminado") = 1 Or tablaPlan.Tables(0).Rows(0)("terminado") = True Then
                btnGuardar.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the fiscal period as start date, a dash, then end date, taken from the first row for
    ''' that year; no row is checked for.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim audPlaneacionAuditoria As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim audDaoPlanAnualAuditoria As audDaoPlanAnualAuditoria = New audDaoPlanAnualAuditoria()
        Dim tablaFechas As DataSet = audDaoPlanAnualAuditoria.ConsultarAnnoFiscal(annoFiscal)
        Me.lblPeriodoPlanAuditoria.Text = CStr(tablaFechas.Tables(0).Rows(0)("FechaInicio") & "-" & tablaFechas.Tables(0).Rows(0)("FechaFin"))
    End Sub

    ''' <summary>
    ''' When the company is not found, the name label is hidden instead of being left blank.
    ''' </summary>
    Private Sub CargarNombreEmpresa(idEmpresa As Integer)
        Dim configEmpresa As IConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), IConfiguracionEmpresa)
        Dim dsEmpresa As DsEmpresa = configEmpresa.CargarEmpresa(idEmpresa)

        If dsEmpresa.TblEmpresa.Count > 0 Then
            Me.lblNombreEmpresa.Text = dsEmpresa.TblEmpresa(0).nombreEmpresa
        Else
            Me.lblNombreEmpresa.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The lookup uses the idTrabajo field, which Page_Load sets just before calling this; the text
    ''' box stays empty when no job row comes back.
    ''' </summary>
    Private Sub CargarTrabajo(ByVal idTrabajoAudCandidato As Integer)
        Dim audPlaneacionAuditoria As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)

        Dim dsTrabajoAudCandidato As DsTrabajoAudCandidato = audPlaneacionAuditoria.ConsultarDatosBasicosTrabajoCandidatoAuditoria(idTrabajo)

        If dsTrabajoAudCandidato.TblTrabajoAudCandidato.Count > 0 Then
            Me.txtTrabajoAuditoria.Text = dsTrabajoAudCandidato.TblTrabajoAudCandidato(0).nombreTrabajo
        End If
    End Sub
    ''' <summary>
    ''' Shows the latest stored percentage and what is left to reach 100; for example, a stored 35
    ''' shows 35 as previous and 65 as pending. With no rows, both boxes stay empty, which later
    ''' turns off the lower-percentage check on save.
    ''' </summary>
    Private Sub CargarEstadoAnterior()
        Dim daoSeguimiento As audDaoSeguimiento = New audDaoSeguimiento()
        Dim dsSeguimiento As DsSeguimientoExternas = daoSeguimiento.ReporteEstadoSeguimientosExternas(CInt(Request("periodoFiscal")), CInt(Request("idEmpresa")), Request("idTrabajo"))
        If dsSeguimiento.TblSeguimiento.Rows.Count > 0 Then
            Me.txtPorcentajeAvanceAnterior.Text = CStr(dsSeguimiento.TblSeguimiento(0).porcentajeAvance)
            Me.txtPorcentajeAvancePendiente.Text = CStr(100 - dsSeguimiento.TblSeguimiento(0).porcentajeAvance)
        End If
    End Sub

    ''' <summary>
    ''' Builds one follow-up row from the form, derives its status from the percentage, and either
    ''' rejects a drop below the previous percentage or saves and goes back to the job list.
    ''' </summary>
    Protected Sub btnGuardar_Click(sender As Object, e As System.EventArgs) Handles btnGuardar.Click
        Dim sesionActual As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim usuario As Integer = sesionActual.IdUsuario
        Dim dsSeguimiento As DsSeguimientoExternas = New DsSeguimientoExternas()
        ' A single new row is added first so that every field below can be set through index 0.
        dsSeguimiento.TblSeguimiento.AddTblSeguimientoRow(dsSeguimiento.TblSeguimiento.NewTblSeguimientoRow())
        ' In VB, a missing parameter (Nothing) equals "", so an absent idTrabajo is stored as job
        ' 0.
        If Request("idTrabajo") <> "" Then
            dsSeguimiento.TblSeguimiento(0).idTrabajoAuditoria = CInt(Request("idTrabajo"))
        Else
            dsSeguimiento.TblSeguimiento(0).idTrabajoAuditoria = 0
        End If
        ' The audited company comes from idempresaAuditada, while the save call below passes
        ' idEmpresa, which is the auditing company in the redirect.
        dsSeguimiento.TblSeguimiento(0).idEmpresa = CInt(Request("idempresaAuditada"))
        ' Today's date and the current time are joined as text and parsed back with CDate, so the
        ' result depends on the current culture's date and time formats.
        dsSeguimiento.TblSeguimiento(0).fechaseguimiento = CDate(CStr(Date.Today) & "  " & DateTime.Now.ToLongTimeString())
        dsSeguimiento.TblSeguimiento(0).porcentajeAvance = CInt(txtPorcentajeAvance.Text)
        dsSeguimiento.TblSeguimiento(0).descripcionAvance = txtDescripcionAvance.Text
        dsSeguimiento.TblSeguimiento(0).comentarios = txtComentarios.Text
        dsSeguimiento.TblSeguimiento(0).idSupervisor = usuario
        ' Status codes: 0 gives "I", 1 to 99 gives "E", 100 gives "T"; for example 40 gives "E".
        ' Any other value keeps whatever lblValorEstado already held.
        If (CInt(txtPorcentajeAvance.Text) = 0) Then
            lblValorEstado.Text = "I"
        End If
        If ((CInt(txtPorcentajeAvance.Text) > 0) And (CInt(txtPorcentajeAvance.Text) < 100)) Then
            lblValorEstado.Text = "E"
        End If
        If (CInt(txtPorcentajeAvance.Text) = 100) Then
            lblValorEstado.Text = "T"
        End If
        dsSeguimiento.TblSeguimiento(0).estado = lblValorEstado.Text
        ' AndAlso skips converting an empty previous value. With a previous 60, entering 50 shows
        ' the message and saves nothing, while 60 or more saves.
        If txtPorcentajeAvanceAnterior.Text <> "" AndAlso CInt(txtPorcentajeAvance.Text) < CInt(txtPorcentajeAvanceAnterior.Text) Then
            lblMayorPorcentaje.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblMayorPorcentaje")))
            lblMayorPorcentaje.Visible = True
            lblExito.Visible = False
        Else
            Dim audPlaneacionAuditoria As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
            Dim daoSeguimiento As audDaoSeguimiento = New audDaoSeguimiento()
            ' The returned count is not checked; the redirect follows whatever the save returns.
            Dim intResultado As Integer = daoSeguimiento.GuardarSeguimientoExternas(dsSeguimiento, CInt(Request("idEmpresa")), CInt(Request("periodoFiscal")))

            ' The list page expects other names: idEmpresaAuditada goes as IdEmpresaAuditada and
            ' idEmpresa goes as IdEmpresaAuditora, while moduloplaneacion, periodoFiscal and
            ' idUsuario are passed through unchanged.
            Response.Redirect("ListarTrabajosPlanAnualSupervisar.aspx?IdEmpresaAuditada=" + Request("idEmpresaAuditada") + "&IdEmpresaAuditora=" + Request("idEmpresa") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&PeriodoFiscal=" + Request("periodoFiscal") + "&idUsuario=" + Request("idUsuario"))
        End If
    End Sub

End Class
