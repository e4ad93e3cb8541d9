Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao


''' <summary>
''' Edits a risk factor of the annual audit plan, either for an internal audit type
''' (moduloplaneacion=1) or, for any other value, for an external economic sector. On first load
''' Page_Load builds the master page menu and, when the planning DAO reports risk factors without
''' answers, updates the plan state and reloads the menu. It then fills the form from the query
''' string through the Cargar helpers, and copies the factor and company ids into labels so they
''' survive postbacks. On every request it refreshes the fiscal period label and runs the read-only
''' checks, which can disable the accept button. On accept, AgregarFactor builds a one-row
''' DsFactorRiesgo from the form, saves it through the planning service and redirects to the answer
''' list for that factor.
''' </summary>
Public Class EditarFactorRiesgo
    Inherits BasePage
    ''' <summary>
    ''' Page instances do not keep field values between requests, so idEmpresa and idFactorRiesgo
    ''' are refilled from lblIdEmpresa and lblIdFactorRiesgo near the end of every Page_Load.
    ''' </summary>
    Private idEmpresa As Integer
    Private idFactorRiesgo As Integer

    ''' <summary>
    ''' Receives the value returned by the save call in AgregarFactor, and that value is also shown
    ''' in lblidFactor.
    ''' </summary>
    Private idFactor As Integer
    ''' <summary>
    ''' Obtained from SiteMapDao.ObtenerInstancia; used both on first load and after saving to
    ''' update the internal or external plan state.
    ''' </summary>
    Private daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden at the start of every request; AgregarFactor shows it again only when a business
        ' error occurs in that same request.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            '*************************CODIGO AGREGADO PARA EL CONSTRUCTOR DE MENUS**********************
            If Request("moduloplaneacion") = 1 Then
                Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim URLActual As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario")
                master.CargarMenuPlaneacionAnualInternas("040202", 8, URLActual, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                master.RutaPagina("0402020102", URLActual)
                Dim facderiesgo As New audDaoEstadosPlaneacion
                Dim dtasignaciondeevaluadoresfinal As DataSet = facderiesgo.ConsultarFactordeRiesgosinRespuestasInternas(CInt(Request("idTipoauditoria")))
                ' When at least one row comes back, the plan state is updated and the menu is
                ' loaded again, so it is built after the state change; URLActual is rebuilt with
                ' the same value.
                If dtasignaciondeevaluadoresfinal.Tables(0).Rows.Count > 0 Then
                    daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040202", "0402020102")
                    URLActual = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario")
                    master.CargarMenuPlaneacionAnualInternas("040202", 8, URLActual, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                End If
            Else
                Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                Dim URLActual As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idsector=" & Request("idsector") & "&idUsuario=" & Request("idUsuario")
                master.CargarMenuPlaneacionAnualExternas("040201", 8, URLActual, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                master.RutaPagina("0402010102", URLActual)
                Dim facderiesgo As New audDaoEstadosPlaneacion
                Dim dtasignaciondeevaluadoresfinal As DataSet = facderiesgo.ConsultarFactordeRiesgosinRespuestasExternas(CInt(Request("idSector")))
                ' External mirror of the internal branch above, using idSector and the external
                ' state and menu calls.
                If dtasignaciondeevaluadoresfinal.Tables(0).Rows.Count > 0 Then
                    daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040201", "0402010102")
                    URLActual = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idsector=" & Request("idsector") & "&idUsuario=" & Request("idUsuario")
                    master.CargarMenuPlaneacionAnualExternas("040201", 8, URLActual, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                End If
            End If
            '*************************CODIGO AGREGADO PARA EL CONSTRUCTOR DE MENUS**********************
            If Not IsNothing(Request.Params("IdFactorRiesgo")) Then
                ' Implicit conversion from the query string value to Integer; a non-numeric value
                ' throws here.
                idFactorRiesgo = Request.Params("IdFactorRiesgo")
                CargarFactorRiesgo(idFactorRiesgo)
                lblIdFactorRiesgo.Text = idFactorRiesgo
            End If
            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(CInt(Request("IdEmpresa")))
                lblIdEmpresa.Text = idEmpresa
                ' The same field, txtTipoAuditoria, shows the audit type description internally or
                ' the sector name externally.
                If Request("moduloplaneacion") = 1 Then
                    CargarTipoAuditorias(CInt(Request("idTipoAuditoria")))
                Else
                    Call CargarSectorEconomico(CInt(Request("idSector")))
                End If

            End If
        End If
        ' Runs on postbacks as well, so the fiscal period label is filled on every request.
        CargarperiodoAnnoFiscal(CInt(Request("PeriodoFiscal")))

        ' Restores the ids saved on first load; an empty label leaves the field at its default of
        ' 0.
        If lblIdFactorRiesgo.Text <> "" Then
            idFactorRiesgo = lblIdFactorRiesgo.Text
        End If

        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If
        ' Read-only checks run on every request, so the accept button's enabled state is decided
        ' again on each postback.
        If Request("moduloplaneacion") = 1 Then
            Call ValidarPermisosSoloLecturaInternas()
        Else
            Call ValidarPermisosSoloLecturaExternas()
        End If

    End Sub

    ''' <summary>
    ''' Funcion que se obtiene la consulta para verificar los permisos de los distintos usuarios
    ''' una vez obtenida se verifica el perfil del usuario
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ValidarPermisosSoloLecturaInternas()
        Dim usu As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dtsconsultaper As DataSet
        dtsconsultaper = usu.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim dtarea As New audDaoEstadosPlaneacion
        Dim dtsvaltarea As DataSet = dtarea.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        If dtsconsultaper.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect without a second argument ends the response, so the Rows(0) read
            ' below is not reached when the profile query is empty.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Only the first profile row is checked.
        If dtsconsultaper.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dtsconsultaper.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dtsconsultaper.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnAceptar.Enabled = False
        End If
        If dtsvaltarea.Tables(0).Rows.Count > 0 Then
            ' Compares terminado with both 1 and True, so a numeric or a boolean column value both
            ' count as terminated.
            If dtsvaltarea.Tables(0).Rows(0).Item("terminado") = 1 Or dtsvaltarea.Tables(0).Rows(0).Item("terminado") = True Then
                btnAceptar.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same checks as ValidarPermisosSoloLecturaInternas, but the plan state comes from
    ''' ConsultarEstadoDeplanExternas.
    ''' </summary>
    Public Sub ValidarPermisosSoloLecturaExternas()
        Dim usu As New AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dtsconsultaper As DataSet
        dtsconsultaper = usu.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim dtarea As New audDaoEstadosPlaneacion
        Dim dtsvaltarea As DataSet = dtarea.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        If dtsconsultaper.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If dtsconsultaper.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dtsconsultaper.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dtsconsultaper.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnAceptar.Enabled = False
        End If
        If dtsvaltarea.Tables(0).Rows.Count > 0 Then
            If dtsvaltarea.Tables(0).Rows(0).Item("terminado") = 1 Or dtsvaltarea.Tables(0).Rows(0).Item("terminado") = True Then
                btnAceptar.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Carga Etiquetas anno fiscal
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim periplan As New AccesoDatosImpl.audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim dtsperiodofiscal As DataSet = periplan.ConsultarAnnoFiscal(annoFiscal)
        ' Uses the first row of the fiscal year query, joining its start and end values with "-";
        ' an empty result throws at Rows(0).
        lblPeriodoPlanAuditoria.Text = dtsperiodofiscal.Tables(0).Rows(0).Item("FechaInicio") & "-" & dtsperiodofiscal.Tables(0).Rows(0).Item("FechaFin")

    End Sub

    Protected Sub CargarSectorEconomico(ByVal IdSector As Integer)

        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dsSector As DsSectorEconomico
        dsSector = servicio.CargarSectorEconomico(IdSector)
        ' The label is relabelled with the sector resource text plus ": " because in the external
        ' branch the field holds a sector name.
        Me.lblTipoAuditoria.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSector")) & ": "
        Me.txtTipoAuditoria.Text = dsSector.TblSectorEconomico(0).nombreSector
    End Sub

    Protected Sub CargarTipoAuditorias(ByVal IdTipoauditoria As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As DsTiposAuditoria = servicio.ConsultarTiposAuditoria(IdTipoauditoria)

        ' Takes the first row only; an empty result throws.
        Me.txtTipoAuditoria.Text = ds.TipoAuditoria(0).descripcionAuditoria
    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim servicio As audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim ds As DsEmpresa
        ds = servicio.CargarEmpresa(IdEmpresa)
        ' Takes the first row only; an empty result throws.
        lblNombreE.Text = ds.TblEmpresa(0).nombreEmpresa

    End Sub

    Private Sub CargarFactorRiesgo(ByVal idFactorRiesgo As Integer)
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim ds As DsFactorRiesgo
        ds = servicio.ConsultarFactorRiesgoPorId(idFactorRiesgo)
        ' Fills the form from the first row returned for the id.
        Me.txtFactor.Text = ds.TblFactorRiesgo(0).descripcionFactor
        txtDetalleFactor.Text = ds.TblFactorRiesgo(0).detalleFactor
        txtPonderacion.Text = ds.TblFactorRiesgo(0).ponderacionFactor

        ' unicaRespuesta True selects item value 1 and False selects value 2; any exception while
        ' reading the flag or setting the selection is swallowed, leaving the list as it was.
        Try
            If Not ds.TblFactorRiesgo(0).unicaRespuesta Then
                rbtnTipoRespuesta.SelectedValue = 2
            Else
                rbtnTipoRespuesta.SelectedValue = 1
            End If
        Catch ex As Exception

        End Try

    End Sub

    Protected Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        ' Page.IsValid includes the server-side length check from cvDetalleFactor, so an over-long
        ' detail never reaches AgregarFactor.
        If (Page.IsValid) Then
            AgregarFactor()
        End If
    End Sub

    Private Sub AgregarFactor()
        Dim dsFactor As New DsFactorRiesgo
        ' The new row is added first so every later TblFactorRiesgo(0) refers to it.
        dsFactor.TblFactorRiesgo.AddTblFactorRiesgoRow(dsFactor.TblFactorRiesgo.NewTblFactorRiesgoRow())
        If lblIdFactorRiesgo.Text <> "" Then
            dsFactor.TblFactorRiesgo(0).idFactorRiesgo = lblIdFactorRiesgo.Text
        Else
            ' Id 0 is sent when no factor id was loaded, which is the case for a new factor.
            dsFactor.TblFactorRiesgo(0).idFactorRiesgo = 0
        End If
        ' Implicit conversion of the label text; an empty label throws here.
        dsFactor.TblFactorRiesgo(0).idEmpresa = lblIdEmpresa.Text
        dsFactor.TblFactorRiesgo(0).descripcionFactor = Me.txtFactor.Text
        dsFactor.TblFactorRiesgo(0).detalleFactor = txtDetalleFactor.Text
        Dim numero As Integer
        Try
            ' The weight is assigned only after it parses as Int32: "12" passes, while "1.5" or an
            ' empty box fails, shows the resource message and returns without saving. The Throw is
            ' caught by the Catch right below, which makes the control visible and exits.
            If (Int32.TryParse(txtPonderacion.Text, numero)) Then
                dsFactor.TblFactorRiesgo(0).ponderacionFactor = txtPonderacion.Text
            Else

                Dim e1 As New ExceptionLogicaNegocio
                Dim err1 As New ErrorLogicaNegocio
                err1.Descripcion = String.Format(GetGlobalResourceObject("Idioma", "lblPonderacionEnteroObligatorio"))
                e1.agregarError(err1)
                Me.ucErroresLN.llenarErrores(e1)
                Throw e1
            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            Return
        End Try


        ' No selection (index -1) gives unicaRespuesta False, the same as value 2; only value 1
        ' gives True.
        If rbtnTipoRespuesta.SelectedIndex > -1 Then

            If rbtnTipoRespuesta.SelectedValue = 1 Then
                dsFactor.TblFactorRiesgo(0).unicaRespuesta = True
            Else
                dsFactor.TblFactorRiesgo(0).unicaRespuesta = False
            End If
        Else
            dsFactor.TblFactorRiesgo(0).unicaRespuesta = False
        End If
        Dim servicio As IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)

        Try
            ' Called on the dataset before either save call.
            WebCambios.LlenarDatosAuditoria(dsFactor)
            If Request("moduloplaneacion") = 1 Then
                ' The id returned by the service is kept in idFactor and lblidFactor.
                idFactor = servicio.GuardarFactorRiesgoTipoAuditoriaClase(dsFactor, Request("idTipoAuditoria"))
                lblidFactor.Text = idFactor
                ' Redirect with False does not end the response, so the state update and success
                ' code below still run in this request. The IdFactorRiesgo in the URL is taken
                ' from the dataset row, not from idFactor.
                Response.Redirect("ListarRespuestasPorFactor.aspx?idEmpresa=" & Request("idEmpresa") & "&moduloplaneacion=1" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario") & "&IdFactorRiesgo=" & dsFactor.TblFactorRiesgo(0).idFactorRiesgo, False)
            Else
                idFactor = servicio.GuardarFactorRiesgoSectorClase(dsFactor, Request("idSector"))
                lblidFactor.Text = idFactor
                Response.Redirect("ListarRespuestasPorFactor.aspx?idEmpresa=" & Request("idEmpresa") & "&moduloplaneacion=2" & "&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idSector=" & Request("idsector") & "&idUsuario=" & Request("idUsuario") & "&IdFactorRiesgo=" & dsFactor.TblFactorRiesgo(0).idFactorRiesgo, False)
            End If
            ' Same state and menu update as on first load, now done after the save.
            If Request("moduloplaneacion") = 1 Then
                Dim facderiesgo As New audDaoEstadosPlaneacion
                Dim dtasignaciondeevaluadoresfinal As DataSet = facderiesgo.ConsultarFactordeRiesgosinRespuestasInternas(Request("idTipoAuditoria"))
                If dtasignaciondeevaluadoresfinal.Tables(0).Rows.Count > 0 Then
                    Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                    daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040202", "0402020102")
                    Dim URLActual As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=1&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idTipoAuditoria=" & Request("idTipoAuditoria") & "&idUsuario=" & Request("idUsuario")
                    master.CargarMenuPlaneacionAnualInternas("040202", 8, URLActual, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                End If
            Else
                Dim facderiesgo As New audDaoEstadosPlaneacion
                Dim dtasignaciondeevaluadoresfinal As DataSet = facderiesgo.ConsultarFactordeRiesgosinRespuestasExternas(Request("idSector"))
                If dtasignaciondeevaluadoresfinal.Tables(0).Rows.Count > 0 Then
                    Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
                    daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(CInt(Request("idEmpresa")), CInt(Request("PeriodoFiscal")), "T", "040201", "0402010102")
                    Dim URLActual As String = "?idEmpresa=" & Request("IdEmpresa") & "&moduloplaneacion=2&PeriodoFiscal=" & Request("PeriodoFiscal") & "&idsector=" & Request("idsector") & "&idUsuario=" & Request("idUsuario")
                    master.CargarMenuPlaneacionAnualExternas("040201", 8, URLActual, CInt(Request("PeriodoFiscal")), CInt(Request("IdEmpresa")))
                End If
            End If
            ' Reached only when no business exception occurred; both buttons are hidden so the
            ' form cannot be submitted again.
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            Me.btnAceptar.Visible = False
            Me.btnCancelar.Visible = False
        Catch excepcion As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(excepcion)
            btnAceptar.Visible = True
        End Try

    End Sub
    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        ' Goes back to the URL stored in the session under paginaVolver.
        Response.Redirect(Session("paginaVolver"))
    End Sub
    Protected Sub cvDetalleFactor_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDetalleFactor.ServerValidate
        ' Checks the detail length against txtDetalleFactor.MaxLength, and the validator text is
        ' formatted with that same maximum on every validation.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDetalleFactor.MaxLength)
        Me.cvDetalleFactor.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDetalleFactor.MaxLength)
    End Sub

End Class
