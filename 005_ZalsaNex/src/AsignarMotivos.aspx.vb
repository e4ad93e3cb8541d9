Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.Configuracion

''' <summary>
''' Lets a user pick which non-compliance reasons apply to one audit technique/control at a selected
''' test site within a study, and save that choice. On the first load, the study, company, control,
''' site, technique and chosen answer are read from the query string and shown in header labels, the
''' menu is built, the grid of selectable reasons is bound, and permissions may disable the save
''' button. On save, the grid is read back into a typed table that is compared with the stored
''' selections, adding or removing reasons. When at least one reason stays selected, the checklist
''' answer is also stored, the menu state is refreshed and the grid is rebound. Later handlers rely
''' on query-string values, not on state kept from the first load.
''' </summary>
Public Class AsignarMotivos
    Inherits BasePage

    ''' <summary>
    ''' All loading happens only on the first request; postbacks keep label and grid contents
    ''' through view state. The two id labels are filled first because the name lookup and the menu
    ''' parameters read them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If (Not IsPostBack) Then
            'Lo pasan por la URL
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If

            ' The label text is converted implicitly to the Integer parameter, so a missing or
            ' non-numeric study id throws here.
            Me.ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)

            'Obtener la ruta para colocar en el encabezado
            Dim encabezado As EncabezadoAudap = Me.Master
            Dim parameters As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            encabezado.CargarMenu("0404", 6, parameters, lblIdEstudio.Text, lblIdEmpresa.Text)
            encabezado.RutaPagina("0404060201", parameters)
            Me.cargarMotivosIncumplimiento()
            CargarControl()
            CargarSitioPrueba()
            CargarTecnicaAuditoria()
            CargarRespuestaseleccionada()
            ' Runs last so it can disable the save button after everything else is loaded; the
            ' disabled state then persists across postbacks.
            Me.validarPermisos()
        End If
    End Sub
    ''' <summary>
    ''' Saving is blocked when the user's profile for this company is company manager or team
    ''' leader, or when the study's stage state is "T" and the first six characters of the "id"
    ''' parameter equal "040406" (for example, id "0404060201" gives "040406"). The Or operator does
    ''' not short-circuit, so the stage dataset must have a first row even when the profile alone
    ''' decides.
    ''' </summary>
    Sub validarPermisos()

        'Validar permisos para modificar
        Dim daoCierreEtapas As New audDaoCierreEtapas
        Dim dsEstado As DataSet = daoCierreEtapas.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim daoUsuarios As New DaoUsuario
        Dim dsUsuario As DataSet = daoUsuarios.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' A user with no profile row is sent away; Response.Redirect ends the request, so the
        ' Rows(0) reads below are not reached.
        If (dsUsuario.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        If (dsUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Or (dsEstado.Tables(0).Rows(0).Item("EstadoE6") = "T" And Left(Request("id"), 6) = "040406") Then
            btnAgregar.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Marks this page's menu entry with state "T", then reloads the menu so the header shows the
    ''' new state. Called only after a save that leaves at least one reason selected.
    ''' </summary>
    Sub ValidarEstados()
        'Recargar el menu para que este actualizado
        Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia
        daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060201", "0404060201")
        Dim encabezado As EncabezadoAudap = Me.Master
        Dim parameters As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        encabezado.CargarMenu("0404", 8, parameters, Request("idEstudio"), Request("IdEmpresa"))
    End Sub
    ''' <summary>
    ''' Both names come from the first study row, so the study must exist.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio = servicio.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Shares its query with CargarTecnicaAuditoria but reads a different column. Each header label
    ''' is the localized caption, ": ", then the value from the first row.
    ''' </summary>
    Private Sub CargarControl()
        Dim dao_Checklist As New audDaoCheckList
        Dim dsDatosControl As DataSet = dao_Checklist.ConsultarDatosControlporidTecnicaAuditoriaControl(Request("idTecnicaAuditoriaControl"))
        lblControl.Text = String.Format(GetGlobalResourceObject("idioma", "lblControl")) + ": " & dsDatosControl.Tables(0).Rows(0).Item("descripcionControl")
    End Sub
    Private Sub CargarSitioPrueba()
        Dim daoSitio As New DaoSitio
        ' The site is looked up by the study and the first six characters of "id", with an empty
        ' third argument.
        Dim dsSitio As DataSet = daoSitio.ConsultarSitio(Request("idEstudio"), Left(Request("id"), 6), "")
        lblSitioPrueba.Text = String.Format(GetGlobalResourceObject("idioma", "SitioPrueba")) + ": " & dsSitio.Tables(0).Rows(0).Item("nombreSitio")
    End Sub
    Private Sub CargarTecnicaAuditoria()
        Dim dao_Checklist As New audDaoCheckList
        Dim dsDatosControl As DataSet = dao_Checklist.ConsultarDatosControlporidTecnicaAuditoriaControl(Request("idTecnicaAuditoriaControl"))
        lblTecnicaAuditoria.Text = String.Format(GetGlobalResourceObject("idioma", "TecnicaVerificacion")) + ": " & dsDatosControl.Tables(0).Rows(0).Item("Nombre")
    End Sub
    Private Sub CargarRespuestaseleccionada()
        Dim servicio As IConfiguracionElementoSGR
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        'Cargamos el dataset con los datos de la respuesta seleccionada
        Dim dataset As DsRespuesta = servicio.ConsultarRespuestaPorIdRespuestaEmpresa(Request("idRespuestaEmpresa"))
        'Colocamos el texto en el encabezado de la pagina
        lblRespuesta.Text = String.Format(GetGlobalResourceObject("idioma", "lblRespuesta")) + ": " + dataset.TblRespuesta(0).descripcion
    End Sub

    ''' <summary>
    ''' Lists the reasons for the stage (first six characters of "id"), the study, the selected site
    ''' and the technique-control. Each row carries the id of any stored selection, which the grid
    ''' exposes through lblSeleccionMotivo. Also called after a save so those ids reflect what was
    ''' just stored.
    ''' </summary>
    Sub cargarMotivosIncumplimiento()
        Dim daoMotivos As New audDaoMotivosIncumplimiento
        Dim dsMotivosSeleccionados As DataSet = daoMotivos.ConsultarMotivosdeIncumplimientoporEtapayEstudioSeleccionados(Left(Request("id"), 6), Request("idEstudio"), Request("idSitioSeleccionado"), Request("idTecnicaAuditoriaControl"))
        If (dsMotivosSeleccionados.Tables(0).Rows.Count > 0) Then
            Me.gvListaMotivos.DataSource = dsMotivosSeleccionados.Tables(0)
            Me.gvListaMotivos.DataBind()
            Me.gvListaMotivos.Visible = True
            Me.lblNoMotivos.Visible = False
        Else
            Me.lblNoMotivos.Text = String.Format(GetGlobalResourceObject("idioma", "lblNoMotivosIncumplimientoSeleccionables"))
            Me.lblNoMotivos.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' lblSeleccionMotivo holds the stored selection id, or "0" when the reason was not yet
    ''' selected. Any non-zero value pre-checks the box.
    ''' </summary>
    Protected Sub gvListaMotivos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaMotivos.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            'Obtdner el checkbox 
            Dim chkSeleccionMotivo As Web.UI.WebControls.CheckBox = e.Row.FindControl("chkSeleccionMotivo")
            Dim lblSeleccionMotivo As Web.UI.WebControls.Label = e.Row.FindControl("lblSeleccionMotivo")
            If lblSeleccionMotivo.Text <> "0" Then
                'Marcarlo como seleccionado de acuerdo al valor
                chkSeleccionMotivo.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works in two passes. First, a typed table gets one row for each grid row that is checked now
    ''' or was stored before; "fila" tracks the index of the newly added row. Second, each table row
    ''' is compared with its stored state.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        Dim dsMotivosSeleccionados As New DsMotivosIncumplimientoPruebas
        Dim daoMotivos As New audDaoMotivosIncumplimiento
        Dim fila As Integer = 0
        For Each row As System.Web.UI.WebControls.GridViewRow In Me.gvListaMotivos.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim chkSeleccionMotivo As Web.UI.WebControls.CheckBox = row.FindControl("chkSeleccionMotivo")
                Dim lblSeleccionMotivo As Web.UI.WebControls.Label = row.FindControl("lblSeleccionMotivo")
                ' Column 1 of the grid holds the reason id. CInt throws if that cell is not
                ' numeric.
                Dim idMotivoIoNC = CInt(row.Cells(1).Text)
                If (chkSeleccionMotivo.Checked = True Or lblSeleccionMotivo.Text <> "0") Then
                    dsMotivosSeleccionados.TblMotivosIncumplimiento.AddTblMotivosIncumplimientoRow(dsMotivosSeleccionados.TblMotivosIncumplimiento.NewTblMotivosIncumplimientoRow)
                    dsMotivosSeleccionados.TblMotivosIncumplimiento.Item(fila).idMotivoIoNC = idMotivoIoNC
                    dsMotivosSeleccionados.TblMotivosIncumplimiento.Item(fila).idSitioSeleccionado = Request("idSitioSeleccionado")
                    dsMotivosSeleccionados.TblMotivosIncumplimiento.Item(fila).idTecnicaAuditoriaControl = Request("idTecnicaAuditoriaControl")
                    dsMotivosSeleccionados.TblMotivosIncumplimiento.Item(fila).Seleccion = chkSeleccionMotivo.Checked
                    If lblSeleccionMotivo.Text <> "0" Then
                        dsMotivosSeleccionados.TblMotivosIncumplimiento.Item(fila).idMotivoIoNCSeleccion = CInt(lblSeleccionMotivo.Text)
                    Else
                        dsMotivosSeleccionados.TblMotivosIncumplimiento.Item(fila).idMotivoIoNCSeleccion = 0
                    End If
                    fila = fila + 1
                End If
            End If
        Next
        Try
            Dim contar As Integer = 0
            ' Unstored reasons are in the table only because they were checked, so they are
            ' inserted. Stored reasons that were unchecked are removed, and stored reasons still
            ' checked are only counted. Example: A ("0", checked), B ("15", unchecked), C ("0",
            ' unchecked) yields table rows A and B; A is inserted, B removed, and contar = 1.
            For Each row As DsMotivosIncumplimientoPruebas.TblMotivosIncumplimientoRow In dsMotivosSeleccionados.TblMotivosIncumplimiento.Rows
                If row.idMotivoIoNCSeleccion = 0 Then
                    If row.Seleccion = True Then
                        daoMotivos.AgregarMotivosdeincumplimientoSeleccionados(row)
                        contar = contar + 1
                    End If
                Else
                    'Es la fila seleccionada, solo cambiar
                    If Not row.Seleccion Then
                        daoMotivos.QitarMotivosdeincumplimientoSeleccionados(row)
                    End If
                    If row.Seleccion Then
                        contar = contar + 1
                    End If
                End If
            Next
            ' contar is the number of reasons still selected after this save. When it is zero, any
            ' removals have already been done, but the answer is not saved and the validation
            ' message is shown.
            If contar > 0 Then
                'GuardarRespuesta si hay datos
                GuardarRespuestaSeleccionada()
                ValidarEstados()
                ' Rebinding puts the new selection ids into the labels, so a second click updates
                ' those rows instead of inserting them again.
                cargarMotivosIncumplimiento()
                Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                Me.lblExito.Visible = True
                lblNoMotivosseleccionados.Visible = False

            Else
                'Colocar la validacion
                Me.lblNoMotivosseleccionados.Text = String.Format(GetGlobalResourceObject("idioma", "rfvSeleccionMotivosIncumplimiento"))
                Me.lblNoMotivosseleccionados.Visible = True
                Me.lblExito.Visible = False
            End If
        Catch ex As ExceptionLogicaNegocio
            Me.lblNoMotivosseleccionados.Text = ex.Message
            Me.lblNoMotivosseleccionados.Visible = True
            Me.lblExito.Visible = False
        End Try

    End Sub
    ''' <summary>
    ''' Builds at most one answer row, and only when idRespuestaEmpresa is not empty. A missing
    ''' parameter compares equal to "" in VB, so nothing is saved then. The comment from the
    ''' existing checklist record for this study, stage, technique and site is carried over, or set
    ''' to empty when there is none.
    ''' </summary>
    Sub GuardarRespuestaSeleccionada()
        Dim daoCheck As New audDaoCheckList
        Dim dsRespuestaSeleccionada As New DsRespuestasCkeckListPruebas
        Dim cont As Integer = 0
        Dim daoConsulta As New audDaoCheckList
        Dim dsDatosControl As DataSet = daoConsulta.ConsultarDatosControlporidTecnicaAuditoriaControl(Request("idTecnicaAuditoriaControl"))
        ' The technique id comes from the control data, because the checklist query needs it
        ' rather than the technique-control id.
        Dim dsRespuestas As DataSet = daoCheck.ControlCheckListPruebasCumplimiento(Request("idEstudio"), Left(Request("id"), 6), dsDatosControl.Tables(0).Rows(0).Item("idTecnica"), Request("idSitioSeleccionado"))
        If Request("idRespuestaEmpresa") <> "" Then
            dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.AddTblRespuestasCheckListPruebasRow(dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.NewTblRespuestasCheckListPruebasRow)
            dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.Item(cont).idSitioSeleccionado = Request("idSitioSeleccionado")
            dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.Item(cont).idTecnicaAuditoriaControl = Request("IdTecnicaAuditoriaControl")
            dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.Item(cont).idRespuestaEmpresa = Request("idRespuestaEmpresa")
            If dsRespuestas.Tables(0).Rows.Count > 0 Then
                dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.Item(cont).Comentario = dsRespuestas.Tables(0).Rows(0).Item("comentario")
            Else
                dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.Item(cont).Comentario = ""
            End If

            cont = cont + 1
        End If
        Try
            For Each item As DsRespuestasCkeckListPruebas.TblRespuestasCheckListPruebasRow In dsRespuestaSeleccionada.TblRespuestasCheckListPruebas.Rows
                daoCheck.GuardarRespuestasPruebasCumplimiento(item)
            Next

        Catch ex As ExceptionLogicaNegocio
            ' Rethrows with the original stack so btnAgregar_Click can show the message.
            Throw
        End Try
    End Sub

    Protected Sub btnMantenimientoMotivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoMotivos.Click
        ' Forwards every context parameter, so the maintenance page can build links back with the
        ' same study, site, technique and answer.
        Response.Redirect("ListarMotivosInCumplimiento.aspx?idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idSitioSeleccionado=" & Request("idSitioSeleccionado") & "&idTecnicaAuditoriaControl=" & Request("idTecnicaAuditoriaControl") & "&id=" & Request("id") & "&idRespuestaEmpresa=" & Request("idRespuestaEmpresa"))

    End Sub
End Class
