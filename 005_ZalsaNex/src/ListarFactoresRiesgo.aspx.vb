Imports System.Data
Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl

''' <summary>
''' Lists risk factors for annual audit planning in one of two modes picked by the moduloplaneacion
''' query value: 1 works with internal planning keyed by idTipoAuditoria, and any other numeric
''' value works with external planning keyed by idsector. On the first load, Page_Load builds the
''' master page's menu and breadcrumb, updates the planning state when a consultation returns rows,
''' binds the grid and fills the heading labels. Paging and search rebind the grid, and every
''' request then hides the delete link through a read-only check, because binding recreates the
''' rows. Grid commands and buttons redirect to edit, answer or report pages, or delete a factor
''' after checking its associations. Each redirect passes IdEmpresa, PeriodoFiscal,
''' moduloplaneacion, idUsuario and either idTipoAuditoria or idsector along, so the next page gets
''' the same context.
''' </summary>
Public Class ListarFactoresRiesgo
    Inherits BasePage
    ''' <summary>
    ''' Company id used when building redirect URLs. Page_Load reads it back from lblIdEmpresa, and
    ''' btnBuscar_Click reads it from the query string. If both are blank it stays 0, so redirects
    ''' then carry IdEmpresa=0.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Shared instance from ObtenerInstancia, used only to record planning-state changes for the
    ''' internal or external menu step.
    ''' </summary>
    Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The menu, the state update and the grid load run only on the first request; postbacks
        ' rely on the controls keeping what was set here.
        If Not IsPostBack Then
            ' Request returns a string, so VB converts it to a number to compare with 1. A missing
            ' value converts to 0 and falls into the external branch, and a non-numeric value
            ' makes the conversion throw.
            If Request("moduloplaneacion") = 1 Then
                Dim EncabezadoAudap As EncabezadoAudap
                EncabezadoAudap = Master
                Dim url As String
                ' Query string shared by the menu and the breadcrumb. Values are concatenated as
                ' they arrive, so a missing parameter becomes an empty value after its '='.
                url = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario")
                ' The step code "040202" must match the code passed to
                ' ActualizarEstadosPlaneacionAnualInternas below, so that the menu shows the state
                ' written for this step.
                EncabezadoAudap.CargarMenuPlaneacionAnualInternas("040202", 8, url, Request("PeriodoFiscal"), Request("IdEmpresa"))
                EncabezadoAudap.RutaPagina("0402020102", url)
                Dim Oaudfactordeesgo As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
                Dim ODsfactordeesgo = Oaudfactordeesgo.ConsultarFactordeRiesgosinRespuestasInternas(Request("idTipoAuditoria"))
                ' When the consultation returns any row, the step is written with state "T" and
                ' the menu is loaded again. The update must come first so the reloaded menu
                ' reflects it.
                If ODsfactordeesgo.Tables(0).Rows.Count > 0 Then
                    daoSiteMap.ActualizarEstadosPlaneacionAnualInternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040202", "0402020102")
                    ' Rebuilt with the same parameters as above before the second menu load.
                    url = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=1&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario")
                    EncabezadoAudap.CargarMenuPlaneacionAnualInternas("040202", 8, url, Request("PeriodoFiscal"), Request("IdEmpresa"))
                End If
            Else
                Dim EncabezadoAudapExternas As EncabezadoAudap
                EncabezadoAudapExternas = Master
                Dim urlexternas As String
                ' External mode sends moduloplaneacion=2 and idsector instead of idTipoAuditoria,
                ' and uses the "040201" step codes throughout.
                urlexternas = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idsector=" + Request("idsector") + "&idUsuario=" + Request("idUsuario")
                EncabezadoAudapExternas.CargarMenuPlaneacionAnualExternas("040201", 8, urlexternas, Request("PeriodoFiscal"), Request("IdEmpresa"))
                EncabezadoAudapExternas.RutaPagina("0402010102", urlexternas)
                Dim Oaudrespuesta As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
                ' Consulted by sector here, whereas the internal branch consults by audit type.
                Dim ODsrespusta = Oaudrespuesta.ConsultarFactordeRiesgosinRespuestasExternas(Request("idSector"))
                If ODsrespusta.Tables(0).Rows.Count > 0 Then
                    ' Same pattern as the internal branch: state "T" is written for step "040201",
                    ' then the menu is reloaded to show it.
                    daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010102")
                    urlexternas = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idsector=" + Request("idsector") + "&idUsuario=" + Request("idUsuario")
                    EncabezadoAudapExternas.CargarMenuPlaneacionAnualExternas("040201", 8, urlexternas, Request("PeriodoFiscal"), Request("IdEmpresa"))
                End If
            End If

            ' Without IdEmpresa neither the grid nor the labels are filled, and lblIdEmpresa stays
            ' blank.
            If Not IsNothing(Request("IdEmpresa")) Then
                ' The label keeps the company id for later postbacks, where the field idEmpresa is
                ' read back from it.
                lblIdEmpresa.Text = Request("IdEmpresa")
                If Request("moduloplaneacion") = 1 Then
                    Me.LlenarDatosFactoresRiesgo(Request("idTipoAuditoria"))
                Else
                    Me.LlenarDatosFactoresRiesgoSector(Request("idsector"))

                End If
                ' CargarNombreEmpresa takes an Integer, so the label text is converted here; a
                ' non-numeric IdEmpresa throws.
                CargarNombreEmpresa(lblIdEmpresa.Text)
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                ' lblEmpresaAuditada gets the audit-type name in internal mode or the sector name
                ' in external mode; the two loaders overwrite the same label.
                If Request("moduloplaneacion") = 1 Then
                    CargarTipoAuditorias(Request("idTipoAuditoria"))
                Else
                    Me.CargarSectorEconomico(Request("idSector"))

                End If
            End If
        End If

        ' Runs on every request, so postback handlers see the id kept in the label. For example,
        ' label text "15" gives idEmpresa = 15.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = CInt(lblIdEmpresa.Text)
        End If
        ' Runs last, after any first-load binding, so it applies to rows that already exist.
        If Request("moduloplaneacion") = 1 Then
            Me.ValidarPermisosSoloLecturaInternas()
        Else
            Me.ValidarPermisosSoloLecturaExternas()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the session user's profile for the company. With no profile it redirects to the
    ''' no-permission page, and the redirect ends the response before row 0 is read. It hides the
    ''' delete link on every data row of the current grid page when the profile is one of three
    ''' read-only profiles, or when the internal plan for the fiscal period is marked finished.
    ''' </summary>
    Public Sub ValidarPermisosSoloLecturaInternas()
        Dim oPermisoDB As New ConfiguracionEmpresa.DaoUsuario
        ' The session must hold a Sesion object under WebCambios.DATOS_SESION; otherwise the cast
        ' or the IdUsuario access fails.
        Dim ODSPerfil = oPermisoDB.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim Oaudestadodeplan As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
        Dim ODsestodeplaneacion = Oaudestadodeplan.ConsultarEstadoDeplanInterno(Request("periodoFiscal"), Request("idEmpresa"))
        If ODSPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Or evaluates all three comparisons; any one match makes the list read-only for this
        ' user.
        If ODSPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ODSPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ODSPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            ' Only the rows of the page currently bound are visited, so the check has to run again
            ' after every DataBind.
            For Each dg As GridViewRow In Me.gvListaFactores.Rows
                If dg.RowType = DataControlRowType.DataRow Then
                    Dim lnkEliminar_Borrar = CType(dg.FindControl("lnkEliminar"), LinkButton)
                    lnkEliminar_Borrar.Visible = False
                End If
            Next
        End If
        ' An empty state result leaves the links as the profile check left them.
        If ODsestodeplaneacion.Tables(0).Rows.Count > 0 Then
            ' The finished flag is accepted as either 1 or True, so both numeric and boolean
            ' column types hide the delete links.
            If ODsestodeplaneacion.Tables(0).Rows(0)("terminado") = 1 Or ODsestodeplaneacion.Tables(0).Rows(0)("terminado") = True Then
                For Each dg As GridViewRow In Me.gvListaFactores.Rows
                    If dg.RowType = DataControlRowType.DataRow Then
                        Dim lnkEliminar_Borrar = CType(dg.FindControl("lnkEliminar"), LinkButton)
                        lnkEliminar_Borrar.Visible = False
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as the internal version; only the plan-state consultation differs, using the
    ''' external plan of the period and company.
    ''' </summary>
    Public Sub ValidarPermisosSoloLecturaExternas()
        Dim oPermisoDB As New ConfiguracionEmpresa.DaoUsuario
        Dim ODSPerfil = oPermisoDB.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim Oaudestadodeplan As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
        ' Queried before the profile check, so the query runs even for users who are then
        ' redirected.
        Dim ODsestodeplaneacion = Oaudestadodeplan.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        If ODSPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' The same three profiles as in internal mode lose the delete link.
        If ODSPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ODSPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ODSPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Then
            For Each dg As GridViewRow In Me.gvListaFactores.Rows
                If dg.RowType = DataControlRowType.DataRow Then
                    Dim lnkEliminar_Borrar = CType(dg.FindControl("lnkEliminar"), LinkButton)
                    lnkEliminar_Borrar.Visible = False
                End If
            Next
        End If
        If ODsestodeplaneacion.Tables(0).Rows.Count > 0 Then
            ' When the external plan is marked finished, deletion is hidden for all users on this
            ' page.
            If ODsestodeplaneacion.Tables(0).Rows(0)("terminado") = 1 Or ODsestodeplaneacion.Tables(0).Rows(0)("terminado") = True Then
                For Each dg As GridViewRow In Me.gvListaFactores.Rows
                    If dg.RowType = DataControlRowType.DataRow Then
                        Dim lnkEliminar_Borrar = CType(dg.FindControl("lnkEliminar"), LinkButton)
                        lnkEliminar_Borrar.Visible = False
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carga el objeto DsSectorEconomico para obtener el nombre del sector de la empresa.
    ''' </summary>
    ''' <param name="IdSector">Recibe el identificador del sector del encabezado del archivo.</param>
    Protected Sub CargarSectorEconomico(ByVal IdSector As Integer)
        ' The service is resolved by key through LocalizadorServicios. The sector name is read
        ' from the first row, so an empty result makes the row-0 index throw.
        Dim oConfiguracionEmpresa As LogicaNegocio.Configuracion.IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim oDsSectorEconomico As LogicaNegocio.DsSectorEconomico
        oDsSectorEconomico = oConfiguracionEmpresa.CargarSectorEconomico(IdSector)
        'Colocamos el nombre del sector en la etiqueta que dice Auditar Empresa.
        Me.lblEmpresaAuditada.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSector")) + ": " + oDsSectorEconomico.TblSectorEconomico(0).nombreSector
    End Sub

    ''' <summary>
    ''' Shows the fiscal period as FechaInicio and FechaFin joined by "-". The first row of the
    ''' consultation must exist, or the index throws.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)
        Dim oservicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim odao As New audPlaneacionAuditoria.audDaoPlanAnualAuditoria
        Dim Ods As DataSet
        Ods = odao.ConsultarAnnoFiscal(annoFiscal)
        Me.lblPeriodoPlanAuditoria.Text = Ods.Tables(0).Rows(0)("FechaInicio") & "-" & Ods.Tables(0).Rows(0)("FechaFin")
    End Sub

    ''' <summary>
    ''' Puts the company name from the first TblEmpresa row into lblNombreEmpresa; an unknown id
    ''' leaves no row, and the index throws.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim oServicio As LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim oDs As LogicaNegocio.DsEmpresa = Nothing

        oDs = oServicio.CargarEmpresa(IdEmpresa)
        Me.lblNombreEmpresa.Text = oDs.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Carga el objeto DsTiposAuditoria para obtener el nombre de la auditoria.
    ''' </summary>
    ''' <param name="IdTipoauditoria">Recibe el identificador del tipo de auditoria.</param>
    Protected Sub CargarTipoAuditorias(ByVal IdTipoauditoria As Integer)
        ' Writes the localized "lblNombreTipoAud" caption, ": " and the first TipoAuditoria
        ' description into lblEmpresaAuditada.
        Dim oaudServicio As LogicaNegocio.audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim oDs As LogicaNegocio.DsTiposAuditoria
        oDs = oaudServicio.ConsultarTiposAuditoria(IdTipoauditoria)
        Me.lblEmpresaAuditada.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNombreTipoAud")) + ": " + oDs.TipoAuditoria(0).descripcionAuditoria
    End Sub

#Region "funciones"
    ''' <summary> 
    ''' Realiza el llenado de los datos que se presentan en la pantalla listrarfactoresriesgo 
    ''' </summary> 
    Private Sub LlenarDatosFactoresRiesgo(ByVal idTipoAuditoria As Integer)
        ' Gets the factors linked to the audit type from the service. An empty result hides the
        ' grid and shows the localized "lblNoExiste" message instead.
        Dim oservicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim Ods As LogicaNegocio.DsFactorRiesgo
        Ods = oservicio.ConsultarFactoresRiesgoPorTipoAuditoriaClase(idTipoAuditoria)
        If Ods.Tables(0).Rows.Count <= 0 Then
            Me.gvListaFactores.Visible = False
            Me.lblNoFactor.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblNoFactor.Visible = True
        Else
            Me.gvListaFactores.DataSource = Ods
            Me.gvListaFactores.DataBind()
            Me.gvListaFactores.Visible = True
            Me.lblNoFactor.Visible = False
        End If
    End Sub

    ''' <summary> 
    ''' Realiza el llenado de los datos que se presentan en la pantalla listrarfactoresriesgo 
    ''' </summary> 
    Private Sub LlenarDatosFactoresRiesgoSector(ByVal idSector As Integer)
        ' Gets the factors linked to the sector through the DAO directly, with the same empty or
        ' filled toggling of grid and message as the audit-type version.
        Dim oservicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim Oaud As New audPlaneacionAuditoria.audDaoFactorRiesgo
        Dim Ods As LogicaNegocio.DsFactorRiesgo
        Ods = Oaud.ConsultarFactoresRiesgoPorSectorClase(idSector)
        If Ods.Tables(0).Rows.Count <= 0 Then
            Me.gvListaFactores.Visible = False
            Me.lblNoFactor.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblNoFactor.Visible = True
        Else
            Me.gvListaFactores.DataSource = Ods
            Me.gvListaFactores.DataBind()
            Me.gvListaFactores.Visible = True
            Me.lblNoFactor.Visible = False
        End If
    End Sub

    ''' <summary> 
    ''' Redirecciona a las pantallas de acuerdo al comando generado 
    ''' </summary> 
    Protected Sub gvListaFactores_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFactores.RowCommand
        ' Only ExceptionLogicaNegocio is caught and shown in ucErroresLN. The exception raised by
        ' Response.Redirect is of another type, so redirects go through.
        Try
            Dim idFactorRiesgo As Integer
            If e.CommandName = "EDITAR" Then
                ' The row's CommandArgument holds the factor id, and CInt fails on a non-numeric
                ' value.
                idFactorRiesgo = CInt(e.CommandArgument)
                If Request("moduloplaneacion") = 1 Then
                    ' The company id comes from the field, not the query string, so it is the
                    ' value restored from lblIdEmpresa in Page_Load.
                    Response.Redirect("EditarFactorRiesgo.aspx?IdFactorRiesgo=" + CStr(idFactorRiesgo) + "&IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario"))
                Else
                    Response.Redirect("EditarFactorRiesgo.aspx?IdFactorRiesgo=" + CStr(idFactorRiesgo) + "&IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idsector=" + Request("idsector") + "&idUsuario=" + Request("idUsuario"))

                End If

            ElseIf e.CommandName = "ELIMINAR" Then
                'Se Instancia la capa de acceso a datos 
                Dim ODaoFactorRiesgo As New audPlaneacionAuditoria.audDaoFactorRiesgo
                'Se convierte a entero el argument que es el identificador 
                idFactorRiesgo = CInt(e.CommandArgument)
                Dim oservicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
                Dim OaudEstadoPlaneacion As New audPlaneacionAuditoria.audDaoEstadosPlaneacion
                Dim ODSconsultarRespuestaaunItem As DataSet
                Dim ODSconsultarFactorEsgo As DataSet
                If Request("moduloplaneacion") = 1 Then
                    'verficamos que el factor de riesgo no tenga respuestas asociadas en las empresas o que tenga un item con respuestas que se haya asociado a un impacto
                    ODSconsultarFactorEsgo = OaudEstadoPlaneacion.ConsultarFactordeRiesgoAsociadoconimpactointernas(idFactorRiesgo)
                    ODSconsultarRespuestaaunItem = OaudEstadoPlaneacion.ConsultarRespuestasquenoestanencuestionariosinternas(idFactorRiesgo)
                    ' Any row in either result shows the localized refusal in lblNoElimina and
                    ' deletes nothing.
                    If ODSconsultarFactorEsgo.Tables(0).Rows.Count > 0 Or ODSconsultarRespuestaaunItem.Tables(0).Rows.Count > 0 Then
                        Me.lblNoElimina.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblNoFactoreliminaporimpactoasocia"))
                        Me.lblNoElimina.Visible = True
                    Else
                        'Se borrar el registro de la tabla audTipoAuditoriaClaseFactor 
                        ODaoFactorRiesgo.EliminarFactorRiesgoTipoauditoriaclase(idFactorRiesgo, Request("idTipoAuditoria"))
                        'Se borran las respuestas de los facotres de riesgo 
                        ODaoFactorRiesgo.EliminarRespuestasFactorRiesgo(idFactorRiesgo)
                        'Se borran los factores de riesgo 
                        ODaoFactorRiesgo.EliminarFactorRiesgo(idFactorRiesgo)
                        ' Reloading the page rebinds the list without the deleted factor and runs
                        ' the permission check again.
                        Response.Redirect("ListarFactoresRiesgo.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario"))
                    End If
                Else
                    'verficamos que el factor de riesgo no tenga respuestas asociadas en las empresas o que tenga un item con respuestas que se haya asociado a un impacto
                    ODSconsultarFactorEsgo = OaudEstadoPlaneacion.ConsultarFactordeRiesgoAsociadoconimpacto(idFactorRiesgo)
                    ODSconsultarRespuestaaunItem = OaudEstadoPlaneacion.ConsultarRespuestasquenoestanencuestionariosexternas(idFactorRiesgo)
                    If ODSconsultarFactorEsgo.Tables(0).Rows.Count > 0 Or ODSconsultarRespuestaaunItem.Tables(0).Rows.Count > 0 Then
                        Me.lblNoElimina.Text = String.Format(Me.GetGlobalResourceObject("idioma", "lblNoFactoreliminaporimpactoasocia"))
                        Me.lblNoElimina.Visible = True
                    Else
                        ' The sector link is removed first, then the factor's answers, and finally
                        ' the factor itself, the same order as in internal mode.
                        ODaoFactorRiesgo.EliminarFactorRiesgoSectorClase(idFactorRiesgo, Request("idSector"))

                        'Se borran las respuestas de los facotres de riesgo 
                        ODaoFactorRiesgo.EliminarRespuestasFactorRiesgo(idFactorRiesgo)
                        'Se borran los factores de riesgo 
                        ODaoFactorRiesgo.EliminarFactorRiesgo(idFactorRiesgo)
                        ' Redirects back with idsector instead of idTipoAuditoria, so the reloaded
                        ' page stays in external mode.
                        Response.Redirect("ListarFactoresRiesgo.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idsector=" + Request("idsector") + "&idUsuario=" + Request("idUsuario"))
                    End If
                End If

            ElseIf e.CommandName = "VER RESPUESTA" Then
                ' Opens the answers of the chosen factor, carrying the same mode parameters as the
                ' EDITAR command.
                idFactorRiesgo = CInt(e.CommandArgument)

                If Request("moduloplaneacion") = 1 Then
                    Response.Redirect("ListarRespuestasPorFactor.aspx?IdFactorRiesgo=" + CStr(idFactorRiesgo) + "&IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario"))
                Else
                    Response.Redirect("ListarRespuestasPorFactor.aspx?IdFactorRiesgo=" + CStr(idFactorRiesgo) + "&IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idsector=" + Request("idsector") + "&idUsuario=" + Request("idUsuario"))

                End If

            End If
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            ' Shows the business-logic errors of the failed command in the error control.
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

#End Region

#Region "Paginador"
    ''' <summary> 
    ''' Metodo del evento changing el cual condiene el cambio actualizado del grid de la pantalla 
    ''' </summary> 
    Protected Sub gvListaFactores_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaFactores.PageIndexChanging
        ' Fetches the mode's full list again each time, because the grid keeps no data source
        ' between requests.
        Dim oservicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim Ods As LogicaNegocio.DsFactorRiesgo
        If Request("moduloplaneacion") = 1 Then
            Ods = oservicio.ConsultarFactoresRiesgoPorTipoAuditoriaClase(Request("idTipoAuditoria"))
        Else
            Dim Oaud As New audPlaneacionAuditoria.audDaoFactorRiesgo
            Ods = Oaud.ConsultarFactoresRiesgoPorSectorClase(Request("idsector"))
        End If
        ' The new page index must be set before binding, or the grid would render the old page.
        Me.gvListaFactores.PageIndex = e.NewPageIndex
        ' With both a criterion and a search text present, the search is run again so the page
        ' change applies to the filtered results. The list fetched above is then left unused.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            Me.gvListaFactores.DataSource = Ods
            Me.gvListaFactores.DataBind()
        End If
        ' Binding recreated the rows, so the delete links are hidden again where needed.
        If Request("moduloplaneacion") = 1 Then
            Me.ValidarPermisosSoloLecturaInternas()
        Else
            Me.ValidarPermisosSoloLecturaExternas()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens EditarFactorRiesgo without IdFactorRiesgo, unlike the EDITAR command, passing the
    ''' mode, period and either audit type or sector.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        If Request("moduloplaneacion") = 1 Then
            Response.Redirect("EditarFactorRiesgo.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario"))
        Else
            ' Passes "idSector"; ASP.NET query-string lookups ignore case, so pages reading
            ' "idsector" still find it.
            Response.Redirect("EditarFactorRiesgo.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idSector=" + Request("idsector") + "&idUsuario=" + Request("idUsuario"))
        End If
    End Sub

    ''' <summary>
    ''' Searches the company's factors by code or description and binds the matches, then applies
    ''' the read-only check. Neither search is filtered by audit type or sector. If no criterion is
    ''' selected, nothing is rebound and only the check runs.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim oservicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
        Dim Ods As LogicaNegocio.DsFactorRiesgo
        ' The company id is taken from the query string here, overwriting the value restored from
        ' the label.
        idEmpresa = Request("IdEmpresa")
        If Me.rblCriterio.SelectedValue = "codigo" Then
            Dim valor As Integer
            ' The code must parse as an Integer. For example, "12" searches code 12, while "12a"
            ' shows lblCodigoNoValido and hides the grid.
            If Integer.TryParse(Me.txtCriterio.Text, valor) Then
                valor = CInt(Me.txtCriterio.Text)
                Ods = oservicio.BuscarFactorRiesgoPorIdentificador(valor, idEmpresa)
                If Ods.Tables(0).Rows.Count <= 0 Then
                    Me.gvListaFactores.Visible = False
                    Me.lblNoFactor.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                    Me.lblNoFactor.Visible = True
                Else
                    Me.gvListaFactores.DataSource = Ods
                    Me.gvListaFactores.DataBind()
                    Me.gvListaFactores.Visible = True
                    Me.lblNoFactor.Visible = False
                    Me.lblCodigoNoValido.Visible = False
                End If
            Else
                Me.lblCodigoNoValido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblValCodigoNoValido"))
                Me.lblCodigoNoValido.Visible = True
                Me.gvListaFactores.Visible = False
            End If
        ElseIf Me.rblCriterio.SelectedValue = "descripcion" Then
            ' The text is passed unchanged, so an empty box still runs a description search.
            Dim Descripcion As String
            Descripcion = Me.txtCriterio.Text
            Ods = oservicio.BuscarFactorRiesgoPorDescripcion(idEmpresa, Descripcion)
            ' No match hides the grid and clears any earlier invalid-code message before showing
            ' "lblNoExiste".
            If Ods.Tables(0).Rows.Count <= 0 Then
                Me.gvListaFactores.Visible = False
                Me.lblCodigoNoValido.Visible = False
                Me.lblNoFactor.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
                Me.lblNoFactor.Visible = True
            Else
                Me.gvListaFactores.DataSource = Ods
                Me.gvListaFactores.DataBind()
                Me.gvListaFactores.Visible = True
                Me.lblNoFactor.Visible = False
                Me.lblCodigoNoValido.Visible = False

            End If
        End If
        ' Run after either search branch, because both may have rebound the grid.
        If Request("moduloplaneacion") = 1 Then
            Me.ValidarPermisosSoloLecturaInternas()
        Else
            Me.ValidarPermisosSoloLecturaExternas()
        End If
    End Sub

    ''' <summary>
    ''' Selected value "2" opens the risk-factor report and "3" opens the factor-answers report,
    ''' each with the mode's parameters. Any other value does nothing.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim tipoReporte As String
        tipoReporte = Me.drpReportes.SelectedValue
        If tipoReporte = CStr(2) Then
            If Request("moduloplaneacion") = 1 Then
                Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteFactoresRiesgo.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario"))
            Else
                Response.Redirect("../Reportes/audPlaneacionAuditoria/ReporteFactoresRiesgo.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idsector=" + Request("idsector") + "&idUsuario=" + Request("idUsuario"))
            End If
        ElseIf tipoReporte = CStr(3) Then
            If Request("moduloplaneacion") = 1 Then
                Response.Redirect("../Reportes/audPlaneacionAuditoria/Respuestasfactor.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idTipoAuditoria=" + Request("idTipoAuditoria") + "&idUsuario=" + Request("idUsuario"))
            Else
                Response.Redirect("../Reportes/audPlaneacionAuditoria/Respuestasfactor.aspx?IdEmpresa=" + CStr(idEmpresa) + "&PeriodoFiscal=" + Request("PeriodoFiscal") + "&moduloplaneacion=" + Request("moduloplaneacion") + "&idsector=" + Request("idSector") + "&idUsuario=" + Request("idUsuario"))
            End If
        End If
    End Sub


    ''' <summary>
    ''' For each data row, queries the answers of the factor whose id is in the row's
    ''' lblidFactorRiesgo label. It writes the localized "No" when there are none and "Sí"
    ''' otherwise. This makes one service call per row on the page.
    ''' </summary>
    Protected Sub gvListaFactores_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaFactores.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblSi As Label = e.Row.FindControl("lblSi")
            Dim lblidFactorRiesgo As Label = CType(e.Row.FindControl("lblidFactorRiesgo"), Label)
            Dim oservicio As audPlaneacionAuditoria.IaudPlaneacionAuditoria = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audPlaneacionAuditoria)
            Dim FacotresRiesgoPorTipoAuditoria As LogicaNegocio.DsRespuestaFactor
            ' The label text is converted implicitly to the id the service expects, so the label
            ' must hold a numeric factor id.
            FacotresRiesgoPorTipoAuditoria = oservicio.ConsultarRespuestasPorFactorRiesgo(lblidFactorRiesgo.Text)
            If FacotresRiesgoPorTipoAuditoria.TblRespuestaFactor.Rows.Count = 0 Then
                lblSi.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))
            Else
                lblSi.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSi"))
            End If
        End If
    End Sub


End Class
