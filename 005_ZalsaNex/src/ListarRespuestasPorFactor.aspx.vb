Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio.EnumList.DatoNegocio

''' <summary>
''' Page for viewing and editing the weights of the answers to one risk factor. The company and
''' factor ids arrive in the query string on the first request. They are then kept in hidden labels
''' so postbacks can read them back. The query-string value moduloplaneacion picks between two
''' flows, "1" (internal planning) and "2" (external planning), which differ in menu, breadcrumb and
''' the extra parameters passed along.
''' </summary>
Public Class ListarRespuestasPorFactor
    Inherits BasePage
    ''' <summary>
    ''' Fields are rebuilt on every request, so they start at zero on each postback. Page_Load
    ''' restores them from lblIdEmpresa before any button handler reads them.
    ''' </summary>
    Dim idEmpresa As Int32
    ''' <summary>
    ''' Restored the same way from lblIdFactorRiesgo, then used when building the redirect URLs to
    ''' EditarRespuestaFactor.aspx.
    ''' </summary>
    Dim idFactorRiesgo As Int32

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' A value of 1 selects the internal-audit menu and breadcrumb; any other value falls
            ' through to the external branch. The parameter string built here is reused for both
            ' the menu links and the breadcrumb so navigation keeps the same context.
            If Request("moduloplaneacion") = 1 Then
                Dim vMasterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim Parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario")
                vMasterPage.CargarMenuPlaneacionAnualInternas("040202", 8, Parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))

                vMasterPage.RutaPagina("0402020102", Parametros)
            Else
                Dim vMasterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                ' The external flow carries idSector instead of idTipoAuditoria, matching what
                ' btnAgregar_Click and the row command pass on.
                Dim Parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & Request("idSector") & "&idUsuario=" & Request("idUsuario")
                vMasterPage.CargarMenuPlaneacionAnualExternas("040201", 8, Parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
                vMasterPage.RutaPagina("0402010102", Parametros)
            End If

            ' The grid is bound here, before the permission check at the end of Page_Load, so on
            ' the first request there are rows whose weight boxes can be locked.
            If Not IsNothing(Request("IdFactorRiesgo")) Then
                lblIdFactorRiesgo.Text = Request("IdFactorRiesgo")
                ConsultarDatosFactor(lblIdFactorRiesgo.Text)
                LlenarRespuestasPorFactoresRiesgo(lblIdFactorRiesgo.Text)
                ' The factor id is copied into the label first, so it stays available on postbacks
                ' when the query string may no longer be read.
                idFactorRiesgo = lblIdFactorRiesgo.Text
            End If

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                CargarNombreEmpresa(lblIdEmpresa.Text)
                idEmpresa = lblIdEmpresa.Text
                ' Runs only when IdEmpresa is present, so the fiscal-period label depends on both
                ' parameters being in the URL.
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
            End If
        End If
        ' Runs on every request, including postbacks, because the fields lose their values between
        ' requests while the label text survives in view state.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdFactorRiesgo.Text <> "" Then
            idFactorRiesgo = lblIdFactorRiesgo.Text
        End If
        ' The read-only rules are applied on every request, not just the first, so a user who
        ' cannot edit keeps locked boxes and a disabled save button after any postback.
        If Request("moduloplaneacion") = 1 Then
            ValidarPermisosSoloLecturainternas()
        Else
            ValidarPermisosSoloLecturaexternas()
        End If

    End Sub

    ''' <summary>
    ''' Locks editing when either check passes: the user's profile for the company is one of the
    ''' view-only profiles, or the annual plan for the fiscal period is marked finished. The two
    ''' checks are independent, so either one is enough to lock the page.
    ''' </summary>
    Public Sub ValidarPermisosSoloLecturainternas()
        '******************Obtener perfil del usuario******************************
        Dim daoUsuario As New ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfilUsuario As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), False)
        Dim daoEstadoPlaneacion As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dsEstadoPlanAnual As DataSet = daoEstadoPlaneacion.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

        ' A user with no profile row for this company is sent to the no-permission page instead of
        ' being given an editable view.
        If dsPerfilUsuario.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        '******************Validar en que caso el usuario solo tiene permisos para visualizar******************************
        If dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            ' Only data rows hold a txtPesoRespuesta box, so header and footer rows are skipped.
            For Each oGvFilaCourses As GridViewRow In gvListaRespuestas.Rows
                If oGvFilaCourses.RowType = DataControlRowType.DataRow Then
                    Dim txtPesoRespuesta As TextBox = CType(oGvFilaCourses.FindControl("txtPesoRespuesta"), TextBox)
                    txtPesoRespuesta.ReadOnly = True
                End If
            Next
            btnGuardar.Enabled = False
        End If

        '******************Validar en que caso el usuario solo tiene permisos para visualizar******************************
        If dsEstadoPlanAnual.Tables(0).Rows.Count > 0 Then
            ' The flag is compared both with 1 and with True so the check holds whether the column
            ' comes back as a number or as a boolean.
            If dsEstadoPlanAnual.Tables(0).Rows(0).Item("terminado") = 1 Or dsEstadoPlanAnual.Tables(0).Rows(0).Item("terminado") = True Then
                For Each oGvFilaCourses As GridViewRow In gvListaRespuestas.Rows
                    If oGvFilaCourses.RowType = DataControlRowType.DataRow Then
                        Dim txtPesoRespuesta As TextBox = CType(oGvFilaCourses.FindControl("txtPesoRespuesta"), TextBox)
                        txtPesoRespuesta.ReadOnly = True
                    End If
                Next
                btnGuardar.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same profile and finished-plan rules as the internal version, applied to the external
    ''' planning flow.
    ''' </summary>
    Public Sub ValidarPermisosSoloLecturaexternas()
        '******************Obtener perfil del usuario******************************
        Dim daoUsuario As New ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfilUsuario As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), False)
        Dim daoEstadoPlaneacion As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim dsEstadoPlanAnual As DataSet = daoEstadoPlaneacion.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))

        If dsPerfilUsuario.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        '******************Validar en que caso el usuario solo tiene permisos para visualizar******************************
        If dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            For Each oGvFilaCourses As GridViewRow In gvListaRespuestas.Rows
                If oGvFilaCourses.RowType = DataControlRowType.DataRow Then
                    Dim txtPesoRespuesta As TextBox = CType(oGvFilaCourses.FindControl("txtPesoRespuesta"), TextBox)
                    txtPesoRespuesta.ReadOnly = True
                End If
            Next
            btnGuardar.Enabled = False
        End If

        '******************Validar en que caso el usuario solo tiene permisos para visualizar******************************
        If dsEstadoPlanAnual.Tables(0).Rows.Count > 0 Then
            If dsEstadoPlanAnual.Tables(0).Rows(0).Item("terminado") = 1 Or dsEstadoPlanAnual.Tables(0).Rows(0).Item("terminado") = True Then
                For Each oGvFilaCourses As GridViewRow In gvListaRespuestas.Rows
                    If oGvFilaCourses.RowType = DataControlRowType.DataRow Then
                        Dim txtPesoRespuesta As TextBox = CType(oGvFilaCourses.FindControl("txtPesoRespuesta"), TextBox)
                        txtPesoRespuesta.ReadOnly = True
                    End If
                Next
                btnGuardar.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the fiscal period as "FechaInicio-FechaFin" from the first row the query returns. The
    ''' year arrives as the PeriodoFiscal query string and is converted to Integer when the method
    ''' is called.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim iaudPlaneacionAuditoria As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim audDaoPlanAnualAuditoria As New Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim ds As DataSet = audDaoPlanAnualAuditoria.ConsultarAnnoFiscal(annoFiscal)

        lblPeriodoPlanAuditoria.Text = ds.Tables(0).Rows(0)("FechaInicio") & "-" & ds.Tables(0).Rows(0)("FechaFin")

    End Sub

    ''' <summary>
    ''' Shows the name of the company from the first row of the company dataset.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim ConfiguracionEmpresa As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa)
        Dim ds As DsEmpresa = ConfiguracionEmpresa.CargarEmpresa(IdEmpresa)
        lblNombreEmpresa.Text = ds.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Fills the header label as "id -description"; for example, factor 7 with description "Fraude"
    ''' shows "7 -Fraude". It also shows the asterisk when the factor does not take a single answer.
    ''' btnGuardar_Click later reads that asterisk's visibility to decide whether the weights must
    ''' total 100.
    ''' </summary>
    Protected Sub ConsultarDatosFactor(ByVal idFactorRiesgo As Integer)
        Dim audPlaneacion As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim ds As DsFactorRiesgo = audPlaneacion.ConsultarFactorRiesgoPorId(idFactorRiesgo)
        lblDatos.Text = ds.TblFactorRiesgo(0).idFactorRiesgo & " -" & ds.TblFactorRiesgo(0).descripcionFactor

        If Not ds.TblFactorRiesgo(0).unicaRespuesta Then
            lblAsterisco.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Binds the answers of the factor to the grid. With no answers the grid and the save button
    ''' are hidden and a message is shown, but the add button stays visible so the first answer can
    ''' be created.
    ''' </summary>
    Private Sub LlenarRespuestasPorFactoresRiesgo(ByVal idFactorRiesgo As Integer)
        Dim audPlaneacion As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)
        Dim ds As DsRespuestaFactor = audPlaneacion.ConsultarRespuestasPorFactorRiesgo(idFactorRiesgo)

        If ds.Tables(0).Rows.Count > 0 Then
            gvListaRespuestas.DataSource = ds
            gvListaRespuestas.DataBind()
            gvListaRespuestas.Visible = True
            lblNoRespuesta.Visible = False
            btnAgregar.Visible = True
            btnGuardar.Visible = True
        Else
            gvListaRespuestas.Visible = False
            lblNoRespuesta.Text = String.Format(GetGlobalResourceObject("Idioma", "NoRespuestasFactor"))
            lblNoRespuesta.Visible = True
            btnAgregar.Visible = True
            btnGuardar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Collects one row per grid data row, holding the answer id and its weight, and adds up the
    ''' weights. It saves them all in one call only if every box was filled with a whole number. The
    ''' first bad row stops the loop and shows an error, and nothing is saved.
    ''' </summary>
    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Dim dsRespuestaFactor As New DsRespuestaFactor
        ' pos tracks the index of the row just added to TblRespuestaFactor, so it advances only
        ' after a row was added successfully.
        Dim pos As Integer = 0
        Dim sumPeso As Integer

        For Each oGvFilaCourses As GridViewRow In gvListaRespuestas.Rows
            If oGvFilaCourses.RowType = DataControlRowType.DataRow Then
                Dim lblIdRespuesta As Label = CType(oGvFilaCourses.FindControl("lblIdRespuestaFactor"), Label)
                Dim txtPesoRespuesta As TextBox = CType(oGvFilaCourses.FindControl("txtPesoRespuesta"), TextBox)
                Try
                    If txtPesoRespuesta.Text <> "" Then
                        dsRespuestaFactor.TblRespuestaFactor.AddTblRespuestaFactorRow(dsRespuestaFactor.TblRespuestaFactor.NewTblRespuestaFactorRow())
                        ' A label text of "0" is stored as an explicit 0 id; any other text is
                        ' converted to the id column's type.
                        If (lblIdRespuesta.Text <> "0") Then
                            dsRespuestaFactor.TblRespuestaFactor(pos).idRespuestaFactor = lblIdRespuesta.Text
                        Else
                            dsRespuestaFactor.TblRespuestaFactor(pos).idRespuestaFactor = 0
                        End If
                        ' Assigning the text to the numeric column throws if it is not a number.
                        ' For example, "abc" lands in the general Exception handler below, which
                        ' reports that an integer weight is required.
                        dsRespuestaFactor.TblRespuestaFactor(pos).pesoRespuesta = txtPesoRespuesta.Text
                        sumPeso += txtPesoRespuesta.Text
                    Else
                        ' An empty weight box raises a business exception that is caught just
                        ' below, so the error control is shown and the handler exits without
                        ' saving.
                        Dim ex As New ExceptionLogicaNegocio
                        Dim oErrorLogicaNegocio As New ErrorLogicaNegocio()
                        oErrorLogicaNegocio.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblPesoObligatorio"))
                        ex.agregarError(oErrorLogicaNegocio)
                        ucErroresLN.llenarErrores(ex)
                        Throw ex

                    End If

                Catch li_ex As ExceptionLogicaNegocio
                    ucErroresLN.Visible = True
                    Exit Sub
                Catch li_ex As Exception
                    Dim exLN As New ExceptionLogicaNegocio
                    Dim oErrorConversion As New ErrorLogicaNegocio()
                    oErrorConversion.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblPesoEnteroObligatorio"))
                    exLN.agregarError(oErrorConversion)
                    ucErroresLN.llenarErrores(exLN)
                    ucErroresLN.Visible = True
                    Exit Sub
                End Try

                pos += 1

            End If

        Next

        Dim audPlanificacion As IaudPlaneacionAuditoria = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria), IaudPlaneacionAuditoria)

        Try
            If lblAsterisco.Visible Then
                ' For a factor shown with the asterisk, the weights must total exactly 100. For
                ' example, 30 + 50 + 20 = 100 saves, while 30 + 50 = 80 raises the invalid-sum
                ' error and nothing is stored.
                If sumPeso = 100 Then
                    audPlanificacion.GuardarPesosRespuestaPorFactor(dsRespuestaFactor)
                    lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                    lblExito.Visible = True
                    btnGuardar.Visible = True
                    ucErroresLN.Visible = False
                Else
                    Dim ex As ExceptionLogicaNegocio = New ExceptionLogicaNegocio
                    Dim oErrorLogicaNegocio As ErrorLogicaNegocio = New ErrorLogicaNegocio()
                    oErrorLogicaNegocio.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblSumRtaNoValido"))
                    ex.agregarError(oErrorLogicaNegocio)
                    ucErroresLN.llenarErrores(ex)
                    Throw ex
                End If

            Else
                ' Factors without the asterisk are saved without checking the total.
                audPlanificacion.GuardarPesosRespuestaPorFactor(dsRespuestaFactor)
                lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True
                btnGuardar.Visible = True
            End If

        Catch li_ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(li_ex)
            btnGuardar.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Opens the answer editor without an answer id, carrying the company, factor and planning
    ''' context. Module 1 passes idTipoAuditoria and module 2 passes idSector. Any other module
    ''' value leaves the user on this page.
    ''' </summary>
    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        If Request("moduloplaneacion") = 1 Then
            Response.Redirect("EditarRespuestaFactor.aspx?IdEmpresa=" & idEmpresa & "&IdFactorRiesgo=" & idFactorRiesgo & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario"))
        Else
            If Request("moduloplaneacion") = 2 Then
                Response.Redirect("EditarRespuestaFactor.aspx?IdEmpresa=" & idEmpresa & "&IdFactorRiesgo=" & idFactorRiesgo & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & Request("idSector") & "&idUsuario=" & Request("idUsuario"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The EDITAR command opens the answer editor for one answer, using the row's CommandArgument
    ''' as idRespuesta. The extra parameters depend on the module, as in btnAgregar_Click.
    ''' </summary>
    Protected Sub gvListaRespuestas_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaRespuestas.RowCommand
        Try

            If e.CommandName = "EDITAR" Then
                If Request("moduloplaneacion") = 1 Then
                    Response.Redirect("EditarRespuestaFactor.aspx?IdEmpresa=" & idEmpresa & "&IdFactorRiesgo=" & idFactorRiesgo & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario") & "&idRespuesta=" & e.CommandArgument)
                End If
            End If

            If e.CommandName = "EDITAR" Then
                If Request("moduloplaneacion") = 2 Then
                    Response.Redirect("EditarRespuestaFactor.aspx?IdEmpresa=" & idEmpresa & "&IdFactorRiesgo=" & idFactorRiesgo & "&moduloplaneacion=" & Request("moduloplaneacion") & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & Request("idSector") & "&idUsuario=" & Request("idUsuario") & "&idRespuesta=" & e.CommandArgument)
                End If
            End If

        Catch li_ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(li_ex)
        End Try
    End Sub
End Class
