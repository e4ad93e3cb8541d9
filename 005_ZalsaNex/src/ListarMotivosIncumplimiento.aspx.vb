Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls

''' <summary>
''' Code-behind for a page that lists, adds, edits and deletes reasons tied to one study and one
''' stage, where the stage code is the first six characters of the "id" query value and the same
''' logic serves both conformity and nonconformity reasons. On first load it builds the menu and
''' breadcrumb, fills the grid and shows the company and study names. A multiview switches between
''' the list view (vwConsulta) and the edit view (vwEdicion): grid commands and the add button open
''' the edit view, and saving returns to the list. Whether txtId is empty decides insert or update.
''' validarPermisos runs on every request, including grid paging, so profile restrictions are
''' reapplied to the freshly bound rows.
''' </summary>
Public Class ListarMotivosIncumplimiento
    Inherits BasePage

    ''' <summary>
    ''' Set only on first load, so it holds no value during postbacks because the page object is
    ''' rebuilt for each request.
    ''' </summary>
    Dim parametros As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The title resource key is "m" followed by the full id value, and it is set on every
        ' request, postbacks included.
        Me.Title = Me.GetGlobalResourceObject("Idioma", "m" & Request.Params("id"))
        If Not IsPostBack Then
            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same company, study and user query string is passed to both the menu and the
            ' breadcrumb, so their links keep the page's context.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            master.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            '-------------Sobrecarga del método RutaPagina------------'
            'Calculo y asignación de ruta
            If Left(Request("id"), 6) = "040407" Then 'Mantenimiento de motivos de Conformidad
                ' This branch runs when the first six characters of id are 040407. For example, id
                ' 0404070201 gives 040407, so the page shows conformity wording. Any other prefix
                ' falls to the nonconformity wording.
                lblListaMotivos.Text = Me.GetGlobalResourceObject("Idioma", "MantenimientoMotivoConformidad")
                master.RutaPagina("0404070201", parametros)
            Else 'Mantenimiento de motivos de inconformidad
                lblListaMotivos.Text = Me.GetGlobalResourceObject("Idioma", "MantenimientoMotivosIncumplimiento")
                master.RutaPagina("0404060201", parametros)
            End If
            ' The edit view reuses the list heading.
            lblEditaMotivos.Text = lblListaMotivos.Text
            '/* CONSULTAR EL NOMBRE DE LA EMPRESA Y DEL ESTUDIO CON SU ID */

            If Not IsNothing(Request("IdEmpresa")) Then
                ' The names are only loaded when IdEmpresa is present. idEstudio is converted
                ' implicitly to the Integer parameter.
                LlenarDatosMotivos()
                obtenerNombreEmpresaAndEstudio(Request("IdEstudio"))
            End If
        End If
        ' This call comes after the grid is bound, so the delete links it hides exist at that
        ' point.
        validarPermisos()
    End Sub

    Public Sub validarPermisos()
        Dim perfiles As DataSet
        Dim daoPerfilesPorUsuario As New DaoUsuario
        ' Looks up the session user's profiles for the company in the query string.
        perfiles = daoPerfilesPorUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect with one argument ends the response, so the Rows(0) checks below never
        ' run on an empty result.
        If perfiles.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        'Administración de Usuarios, usuarios consultores, usuario de la empresa, Usuario de la empresa Lectura 
        '14=Administrador de Usuarios
        '18=Usuario de la empresa Lectura 
        If perfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or perfiles.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Then
            ' Only the first profile row is compared. For those two profiles, saving is disabled
            ' and every delete link in the grid is hidden.
            Me.btnGuardar.Enabled = False

            ' Only the rows of the current grid page exist here, which is why paging calls this
            ' method again.
            For Each row As GridViewRow In gvListaMotivosIncumplimiento.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    CType(row.FindControl("lnkEliminar"), LinkButton).Visible = False
                End If
            Next
        End If

    End Sub

    Private Sub LlenarDatosMotivos()
        Dim objDaoMotivosIncumplimiento As New audDaoMotivosIncumplimiento
        'Motivos de Conformidad e Inconformidad reutilizan el mismo Código
        Dim dsListaMotivos As DataSet = objDaoMotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(Left(Request("id"), 6), Request("idEstudio"), "")

        ' With no rows, the grid is hidden and a message is shown instead of an empty table.
        If dsListaMotivos.Tables(0).Rows.Count <= 0 Then
            gvListaMotivosIncumplimiento.Visible = False
            lblNoMotivo.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoMotivosIncumplimiento"))
            lblNoMotivo.Visible = True
        Else
            gvListaMotivosIncumplimiento.DataSource = dsListaMotivos.Tables(0)
            gvListaMotivosIncumplimiento.DataBind()
            gvListaMotivosIncumplimiento.Visible = True
            lblNoMotivo.Visible = False
        End If
    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(idEstudio As Integer)
        Dim dsDatosEstudio As DsEstudio
        Dim servicioRiesgos As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        ' Only the first row of TblEstudio is read, for both the study name and the company name.
        dsDatosEstudio = servicioRiesgos.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = dsDatosEstudio.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = dsDatosEstudio.TblEstudio.Item(0).nombreEmpresa

    End Sub

    Protected Sub gvListaMotivosIncumplimiento_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaMotivosIncumplimiento.RowCommand
        Dim idEmpresa As Integer = Request("IdEmpresa")
        ' The CommandArgument is converted to Integer and used as the reason id for both commands.
        Dim idMotivoIoNC As Integer = e.CommandArgument
        Dim objmotivosIncumplimiento As New audDaoMotivosIncumplimiento
        Dim dsMotivosIncumplimiento As DataSet
        Dim dsTieneRelacion As DataSet


        Try
            Select Case e.CommandName
                Case "EDITAR"
                    ' Loads a single reason by its id. Copying that id into txtId makes the next
                    ' save an update rather than an insert.
                    dsMotivosIncumplimiento = objmotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(Left(Request("id"), 6), Request("idEstudio"), CStr(idMotivoIoNC))
                    txtId.Text = dsMotivosIncumplimiento.Tables(0).Rows(0)("idMotivoIoNC")
                    txtDescripcion.Text = dsMotivosIncumplimiento.Tables(0).Rows(0)("Motivo")
                    btnGuardar.Visible = True
                    mvMotivosIncumplimiento.SetActiveView(vwEdicion)
                Case "ELIMINAR"
                    ' If any rows reference the reason, it is kept and a message is shown instead.
                    dsTieneRelacion = objmotivosIncumplimiento.ConsultarMotivosdeIncumplimientoSeleccionadosporIdMotivo(e.CommandArgument)
                    If (dsTieneRelacion.Tables(0).Rows.Count > 0) Then
                        lblNoquitaMotivo.Text = String.Format(Me.GetGlobalResourceObject("idioma", "NoSepuedeQuitarMotivo"))
                        lblNoquitaMotivo.Visible = True
                    Else
                        lblNoquitaMotivo.Visible = False
                        objmotivosIncumplimiento.QuitarMotivosdeincumplimientoporId(e.CommandArgument)
                        LlenarDatosMotivos()
                        ' Redirecting with the full query string reloads the page, so Page_Load
                        ' rebinds the list and reapplies the permissions.
                        Response.Redirect("ListarMotivosInCumplimiento.aspx?idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") _
                                          & "&idSitioSeleccionado=" & Request("idSitioSeleccionado") & "&idTecnicaAuditoriaControl=" & Request("idTecnicaAuditoriaControl") _
                                          & "&id=" & Request("id") & "&idRespuestaEmpresa=" & Request("idRespuestaEmpresa"))
                    End If

            End Select
        Catch ex As ExceptionLogicaNegocio
            ' Only business-layer exceptions are shown in the error control. Any other exception
            ' propagates.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    Protected Sub gvListaMotivosIncumplimiento_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaMotivosIncumplimiento.PageIndexChanging
        Dim objDaoMotivosIncumplimiento As New audDaoMotivosIncumplimiento
        ' The list is queried again because the grid data source is not kept between requests.
        Dim dsListaMotivos As DataSet = objDaoMotivosIncumplimiento.ConsultarMotivosdeIncumplimientoporEtapayEstudio(Left(Request("id"), 6), Request("idEstudio"), "")
        gvListaMotivosIncumplimiento.PageIndex = e.NewPageIndex
        gvListaMotivosIncumplimiento.DataSource = dsListaMotivos.Tables(0)
        gvListaMotivosIncumplimiento.DataBind()
        ' Rebinding creates new rows with their delete links visible, so the restrictions must be
        ' applied again.
        validarPermisos()
    End Sub

    Protected Sub btnAgregarMotivo_Click(sender As Object, e As System.EventArgs) Handles btnAgregarMotivo.Click
        ' Clearing txtId is what makes btnGuardar_Click insert a new reason.
        txtId.Text = ""
        txtDescripcion.Text = ""
        btnGuardar.Visible = True
        mvMotivosIncumplimiento.SetActiveView(vwEdicion)

    End Sub

    Protected Sub btnGuardar_Click(sender As Object, e As System.EventArgs) Handles btnGuardar.Click
        Dim objDaoMotivosIncumplimiento As New audDaoMotivosIncumplimiento

        Try

            'Insertar Motivo (No tiene valor el idMotivo)
            If txtId.Text.Trim = "" Then
                ' The new reason's id is written into txtId.
                txtId.Text = objDaoMotivosIncumplimiento.AgregarMotivosdeincumplimientoporEstudioyEtapa( _
                    Request("idEstudio"), Left(Request("id"), 6), txtDescripcion.Text)
                LlenarDatosMotivos()
                mvMotivosIncumplimiento.SetActiveView(vwConsulta)
                'Editar Motivo (Tiene valor el idMotivo)
            Else
                ' Updates the reason identified by txtId with the trimmed description.
                objDaoMotivosIncumplimiento.ActualizarMotivosdeincumplimientoporEstudioyEtapa( _
                    txtId.Text.Trim, txtDescripcion.Text.Trim)
                LlenarDatosMotivos()
                mvMotivosIncumplimiento.SetActiveView(vwConsulta)
            End If
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = False
            btnGuardar.Visible = False

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            ' Because the exception skips SetActiveView, the edit view stays active and the save
            ' button is shown again so the user can retry.
            btnGuardar.Visible = True
        End Try
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As System.EventArgs) Handles btnReporte.Click
        ' The report page receives the same company, study, stage id and user as this page.
        Response.Redirect("~/Reportes/audEtapa6/ListarMotivosIncumplimientoE6.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub

End Class
