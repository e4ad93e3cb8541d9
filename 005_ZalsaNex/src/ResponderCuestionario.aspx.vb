Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Data
Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.Configuracion

Partial Public Class ResponderCuestionario
    Inherits BasePage


    ''' <summary>
    ''' Counts the sites whose controls all have a non-zero idRespuestaContestada. Cargarsitio
    ''' resets and rebuilds it, and ValidarEstados reads it to pick which menu states to update.
    ''' Page fields start again at 0 on every request, so on a postback it stays 0 until Cargarsitio
    ''' runs.
    ''' </summary>
    Dim SitiosTerminados As Integer = 0
    ''' <summary>
    ''' Scratch counter for CargarTecnica. It counts the unanswered controls of the technique row
    ''' being examined and is reset to 0 after each technique.
    ''' </summary>
    Dim TecnicasSinterminar As Integer = 0
    ''' <summary>
    ''' Same role as TecnicasSinterminar, but Cargarsitio uses it for the site row being examined.
    ''' It is reset to 0 after each site.
    ''' </summary>
    Dim SitiosSinTerminar As Integer = 0

    ''' <summary>
    ''' Runs only on the first load. It copies the ids from the query string into labels and loads
    ''' the names and menus. It then fills the site, technique and control lists in that order,
    ''' because each query filters by the selection in the list before it.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")
            End If
            ObtenerNombresDeEstudioYEmpresa(CInt(lblIdEstudio.Text))

            Dim encabezado As EncabezadoAudap = Master
            encabezado.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            encabezado.RutaPagina("0404060201", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)


            ' Cargarsitio already calls CargarTecnica at its end, so the technique list is bound
            ' twice with the same site. CargarControl needs both lists bound, because each
            ' dropdown's SelectedValue then holds its first item.
            Cargarsitio()
            CargarTecnica()
            CargarControl()

            ' ValidarEstados must come after Cargarsitio, because it depends on SitiosTerminados
            ' already being counted for this request.
            ValidarEstados()
            validarPermisos()

            ' Both cleanup calls use the first six characters of the id parameter as the checklist
            ' key, together with the study id.
            Dim dao As New audEjecutarAuditoria.audDaoCheckList
            dao.QuitarControlessporSitioCheckList(Left(Request("id"), 6), Request("idEstudio"))
            dao.EliminarMotivosIncumplimientoInnecesarios(Left(Request("id"), 6), CInt(Request("idEstudio")))
        End If
    End Sub

    ''' <summary>
    ''' Locks answering when the user's company profile is a company manager or team leader, or when
    ''' EstadoE6 of the study's stages is "T". It disables the save button and every row's
    ''' drpRespuesta. The profile is looked up with study 0. It walks the grid's current rows, so it
    ''' must run after the grid is bound.
    ''' </summary>
    Public Sub validarPermisos()

        Dim dao As New audEjecutarAuditoria.audDaoCierreEtapas
        Dim datos As DataSet

        datos = dao.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        Dim daoPerfil As New ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfil As DataSet
        dsPerfil = daoPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)

        If dsPerfil.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect ends the request by default, so the Rows(0) access below is not
            ' reached with an empty profile table.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Or does not short-circuit, so all three operands are evaluated. The stage dataset must
        ' return a row even when the profile check alone would decide.
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa _
        Or dsPerfil.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo _
        Or datos.Tables(0).Rows(0).Item("EstadoE6") = "T" Then
            btnGuardarRespuesta.Enabled = False

            For Each row As GridViewRow In gvControlesRespuesta.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    Dim drp As DropDownList = row.FindControl("drpRespuesta")
                    drp.Enabled = False
                End If

            Next

        End If


    End Sub
    ''' <summary>
    ''' If at least one site is finished and the stored "maximo" step is below the id parameter, it
    ''' marks 0404060201 through 0404060202 as "T". If no site is finished, it updates only
    ''' 0404060201. In both cases it reloads the menu with level 8. In any other case it changes
    ''' nothing.
    ''' </summary>
    Public Sub ValidarEstados()

        Dim daoEstados As New audEjecutarAuditoria.audDaoEstadosEtapas
        Dim datosEstados As DataSet
        datosEstados = daoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))

        Dim daoCartaAuditoria As New audEjecutarAuditoria.audDaoCartaAuditoria

        ' And evaluates both sides, so ConsultarMaximopasoTerminadoDesarrolloAuditorias must
        ' return a row even when SitiosTerminados is 0. The "maximo" value is compared with the
        ' raw id string through late binding.
        If (SitiosTerminados > 0) And (datosEstados.Tables(0).Rows(0).Item("maximo") < Request("id")) Then

            Dim s As SiteMapDao = SiteMapDao.ObtenerInstancia
            s.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060201", "0404060202")
            Dim encabezado As EncabezadoAudap = Master
            encabezado.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

        ElseIf SitiosTerminados = 0 Then
            Dim s As SiteMapDao = SiteMapDao.ObtenerInstancia
            s.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060201", "0404060201")
            Dim encabezado As EncabezadoAudap = Master
            encabezado.CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio"), CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

        End If


    End Sub
    ''' <summary>
    ''' Fills the study and company name labels from the first TblEstudio row that the service
    ''' returns for the study.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As LogicaNegocio.DsEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Binds the technique list for the selected site. For each technique it loads the controls and
    ''' counts those with idRespuestaContestada 0. For example, answers 4, 0 and 7 give a count of
    ''' 1, so the lblenEstudio resource text is appended to the description. A count of 0 appends
    ''' lblTerminadoM instead.
    ''' </summary>
    Private Sub CargarTecnica()

        Dim contador As Integer = 0
        Dim check As New audDaoCheckList
        Dim Datos As DataSet
        Datos = check.ConsultarTecnicaPorSitioSegunControles(Left(Request("id"), 6), CInt(Request("idEstudio")), "", drpSitio.SelectedValue)

        For Each row As DataRow In Datos.Tables(0).Rows
            Dim dao As New audEjecutarAuditoria.audDaoCheckList
            Dim dsSitio As DataSet = dao.ControlCheckListPruebasCumplimiento(CInt(Request("idEstudio")), Left(Request("id"), 6), CStr(row("idTecnicaAuditoriaSeleccionada")), drpSitio.SelectedValue)
            For Each rowc As DataRow In dsSitio.Tables(0).Rows
                ' contador follows the position of rowc, so Rows(contador) is the same row as
                ' rowc. It goes back to 0 for the next technique at the bottom of the outer loop.
                If dsSitio.Tables(0).Rows(contador).Item("idRespuestaContestada") = 0 Then
                    TecnicasSinterminar = TecnicasSinterminar + 1
                End If
                contador = contador + 1

            Next
            If (TecnicasSinterminar > 0) Then
                ' The suffix is written into the in-memory DataTable before binding, so it changes
                ' only the dropdown's display text and nothing stored.
                row.Item("descripcionLista") = row.Item("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))
            Else
                row.Item("descripcionLista") = row.Item("descripcionLista") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
            End If
            TecnicasSinterminar = 0
            contador = 0
        Next

        drpTecnicasVerificacion.DataSource = Datos.Tables(0)
        drpTecnicasVerificacion.DataTextField = "descripcionLista"
        drpTecnicasVerificacion.DataValueField = "idTecnicaAuditoriaSeleccionada"
        drpTecnicasVerificacion.DataBind()

    End Sub

    ''' <summary>
    ''' Builds the site list. Profile id 17 gets only sites filtered by the current user's id, and
    ''' any other profile gets all sites. For each site it counts unanswered controls across all
    ''' techniques, using an empty technique filter. It stores status "E" when any remain and "T"
    ''' otherwise, and counts the "T" sites in SitiosTerminados.
    ''' </summary>
    Private Sub Cargarsitio()

        ' The reset makes each call within the same request recount from scratch, for example
        ' after a save or after an answer is cleared.
        SitiosTerminados = 0

        Dim contador As Integer = 0
        Dim dao As New audEjecutarAuditoria.DaoSitio

        Dim Datos As DataSet

        Dim daoPerfil As New ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfil As DataSet
        ' Unlike validarPermisos, this profile lookup passes the real study id rather than 0.
        dsPerfil = daoPerfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
        If dsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Rows(0) is only read when the table has rows, because the redirect above ends the
        ' request otherwise.
        If dsPerfil.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            Datos = dao.ConsultarSitioSeleccionadosCheckList(CInt(Request("idEstudio")), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))

        Else
            Datos = dao.ConsultarSitioSeleccionadosCheckList(CInt(Request("idEstudio")), Left(Request("id"), 6), "", "")

        End If
        For Each row As DataRow In Datos.Tables(0).Rows
            Dim dao2 As New audEjecutarAuditoria.audDaoCheckList
            Dim dsSitio As DataSet = dao2.ControlCheckListPruebasCumplimiento(CInt(Request("idEstudio")), Left(Request("id"), 6), "", CStr(row("idSitioSeleccionado")))
            For Each rowc As DataRow In dsSitio.Tables(0).Rows
                If dsSitio.Tables(0).Rows(contador).Item("idRespuestaContestada") = 0 Then
                    SitiosSinTerminar = SitiosSinTerminar + 1
                End If
                contador = contador + 1
            Next
            If (SitiosSinTerminar > 0) Then
                row.Item("nombresitio") = row("nombresitio") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))
                ' The site status is written to the database every time the list is built, not
                ' only when an answer changes.
                dao.ActualizaEstadoSitio(CInt(row("idSitioSeleccionado")), "E")
            Else
                row.Item("nombresitio") = row("nombresitio") & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
                dao.ActualizaEstadoSitio(CInt(row("idSitioSeleccionado")), "T")
                SitiosTerminados = SitiosTerminados + 1
            End If
            SitiosSinTerminar = 0
            contador = 0

        Next
        ' After DataBind the dropdown points at the first site. Callers that must keep the user's
        ' choice save it in lblSitioSeleccionado before calling and restore it afterwards.
        drpSitio.DataSource = Datos.Tables(0)
        drpSitio.DataTextField = "nombresitio"
        drpSitio.DataValueField = "idSitioSeleccionado"
        drpSitio.DataBind()

        ' The technique list is rebound because the selected site may have changed to the first
        ' one.
        CargarTecnica()

    End Sub
    ''' <summary>
    ''' Binds the grid with the controls for the selected technique and site. It then reapplies
    ''' validarPermisos, because binding creates new, enabled row dropdowns.
    ''' </summary>
    Public Sub CargarControl()
        Dim dao As New audEjecutarAuditoria.audDaoCheckList
        Dim dsControl As DataSet = dao.ControlCheckListPruebasCumplimiento(CInt(Request("idEstudio")), Left(Request("id"), 6), drpTecnicasVerificacion.SelectedValue, drpSitio.SelectedValue)
        gvControlesRespuesta.DataSource = dsControl
        gvControlesRespuesta.DataBind()
        gvControlesRespuesta.Visible = True

        validarPermisos()
    End Sub

    ''' <summary>
    ''' For each data row it fills drpRespuesta with the company's answer catalogue and adds the
    ''' empty entry. It shows lnkAsignarMotivos only when lblValorRespuesta is neither "0" nor "1",
    ''' and then preselects the stored answer id.
    ''' </summary>
    Protected Sub gvControlesRespuesta_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvControlesRespuesta.RowDataBound

        Dim daoRespuesta As New ConfiguracionElementoSGR.DaoRespuesta
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblIdRespuesta As Label = CType(e.Row.FindControl("lblIdRespuestaEmpresa"), Label)
            Dim lblValorRespuesta As Label = CType(e.Row.FindControl("lblValorRespuesta"), Label)
            Dim row As GridViewRow = e.Row.Cells(1).NamingContainer
            Dim drp As DropDownList = row.FindControl("drpRespuesta")
            Dim dsRespuesta As LogicaNegocio.DsRespuesta
            ' The catalogue is queried again for every data row, because nothing is kept between
            ' rows.
            dsRespuesta = daoRespuesta.ConsultarRespuesta(CInt(Request("idEmpresa")))
            drp.DataSource = dsRespuesta
            drp.DataValueField = dsRespuesta.TblRespuesta.idRespuestaEmpresaColumn.ColumnName
            drp.DataTextField = dsRespuesta.TblRespuesta.descripcionColumn.ColumnName
            drp.DataBind()

            WebCambios.adicionaVacioADropDownSeleccione(drp)


            If lblValorRespuesta.Text <> "0" And lblValorRespuesta.Text <> "1" Then
                CType(e.Row.FindControl("lnkAsignarMotivos"), LinkButton).Visible = True
            Else
                CType(e.Row.FindControl("lnkAsignarMotivos"), LinkButton).Visible = False
            End If
            If lblIdRespuesta.Text <> "" Then
                ' A stored id that is missing from the catalogue makes SelectedValue throw. The
                ' empty Catch lets binding continue and keeps the dropdown's default selection.
                Try
                    drp.SelectedValue = lblIdRespuesta.Text

                Catch ex As Exception

                End Try
            End If


        End If
    End Sub

    ''' <summary>
    ''' A site change reloads the techniques for the new site and then the controls for the
    ''' technique that is now selected.
    ''' </summary>
    Protected Sub drpSitio_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpSitio.SelectedIndexChanged
        CargarTecnica()
        CargarControl()
        validarPermisos()
    End Sub
    ''' <summary>
    ''' A technique change only needs the grid rebound, because the site and the technique list stay
    ''' as they are.
    ''' </summary>
    Protected Sub drpTecnicasVerificacion_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpTecnicasVerificacion.SelectedIndexChanged
        CargarControl()
        validarPermisos()
    End Sub

    Protected Sub btnGuardarRespuesta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardarRespuesta.Click
        GuardarRespuesta()
    End Sub

    ''' <summary>
    ''' An empty value deletes the row's stored reasons and answer and then rebuilds the lists while
    ''' keeping the selections. An answer whose valorRespuesta is not 5 redirects to AsignarMotivos
    ''' and saves nothing here. A valorRespuesta of 5 clears the reasons and saves every answered
    ''' row.
    ''' </summary>
    Protected Sub drpRespuesta_OnSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim drp As DropDownList = CType(sender, DropDownList)

        Dim row As GridViewRow = drp.NamingContainer
        Dim lblTecnicaControl As Label = CType(row.FindControl("lblIdTecnicaAuditoriaControl"), Label)

        Dim txtComentario As TextBox = CType(row.FindControl("txtComentario"), TextBox)
        If drp.SelectedValue = "" Then
            ' Reasons are removed before the answer, and both use the grid row's site and
            ' technique control pair.
            EliminarMotivosdeIncumplimiento(CInt(drpSitio.SelectedValue), CInt(lblTecnicaControl.Text))
            EliminarRespuesta(CInt(drpSitio.SelectedValue), CInt(lblTecnicaControl.Text))

            row.Focus()
            lblTecnicaseleccionada.Text = drpTecnicasVerificacion.SelectedValue
            lblSitioSeleccionado.Text = drpSitio.SelectedValue
            ' Cargarsitio rebinds drpSitio to its first item, so the previous site and technique
            ' are kept in labels and restored after each rebind.
            Cargarsitio()

            drpSitio.SelectedValue = lblSitioSeleccionado.Text
            CargarTecnica()
            drpTecnicasVerificacion.SelectedValue = lblTecnicaseleccionada.Text

            Dim s As SiteMapDao = SiteMapDao.ObtenerInstancia
            ' The "T" state is written for 0404060201 on its own, whatever the site count is.
            ' ValidarEstados below can then widen the range.
            s.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060201", "0404060201")

        Else

            Dim respuesta As Integer
            respuesta = CType(drp.SelectedValue, Integer)
            Dim servicio As IConfiguracionElementoSGR
            servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
            Dim dsRespuesta As LogicaNegocio.DsRespuesta = servicio.ConsultarRespuestaPorIdRespuestaEmpresa(respuesta)

            ' Only the first catalogue row is read for the selected answer id.
            Dim valorrespuesta As Integer = dsRespuesta.TblRespuesta(0).valorRespuesta
            If valorrespuesta <> 5 Then


                ' The redirect ends the request, so this branch neither saves the answer nor
                ' reaches ValidarEstados at the end.
                Response.Redirect("AsignarMotivos.aspx?idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idSitioSeleccionado=" & drpSitio.SelectedValue & "&idTecnicaAuditoriaControl=" & lblTecnicaControl.Text & "&id=" & Request("id") & "&idRespuestaEmpresa=" & drp.SelectedValue)
            ElseIf valorrespuesta = 5 Then
                EliminarMotivosdeIncumplimiento(CInt(drpSitio.SelectedValue), CInt(lblTecnicaControl.Text))
                ' GuardarRespuesta saves every grid row that has an answer, not only the changed
                ' one, and rebuilds the lists and grid itself.
                GuardarRespuesta()
                row.Focus()
                lblTecnicaseleccionada.Text = drpTecnicasVerificacion.SelectedValue
                lblSitioSeleccionado.Text = drpSitio.SelectedValue
                Cargarsitio()

                drpSitio.SelectedValue = lblSitioSeleccionado.Text
                CargarTecnica()
                drpTecnicasVerificacion.SelectedValue = lblTecnicaseleccionada.Text

                Dim s As SiteMapDao = SiteMapDao.ObtenerInstancia
                s.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060201", "0404060201")

            End If

        End If
        ' Runs after the lists are rebuilt, so SitiosTerminados reflects the answers just cleared
        ' or saved.
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Adds one typed row for each grid row whose dropdown has a value and saves each one with
    ''' GuardarRespuestasPruebasCumplimiento. For example, four controls with two answered give cont
    ''' = 2 and two save calls. It then recounts the sites, restores the selections, updates the
    ''' menu states and rebinds the grid.
    ''' </summary>
    Public Sub GuardarRespuesta()
        Dim dao As New audEjecutarAuditoria.audDaoCheckList
        Dim ds As New LogicaNegocio.DsRespuestasCkeckListPruebas
        Dim cont As Integer = 0
        For Each row As GridViewRow In gvControlesRespuesta.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim lblIdRespuestaEmpresa As Label = CType(row.FindControl("lblIdRespuestaEmpresa"), Label)
                Dim lblIdTecnicaControl As Label = CType(row.FindControl("lblIdTecnicaAuditoriaControl"), Label)
                Dim drp As DropDownList = CType(row.FindControl("drpRespuesta"), DropDownList)
                Dim txtComentario As TextBox = CType(row.FindControl("txtComentario"), TextBox)
                If drp.SelectedValue <> "" Then
                    ' The new row is added at index cont, which is why cont increases only when a
                    ' row is added.
                    ds.TblRespuestasCheckListPruebas.AddTblRespuestasCheckListPruebasRow(ds.TblRespuestasCheckListPruebas.NewTblRespuestasCheckListPruebasRow)
                    ds.TblRespuestasCheckListPruebas(cont).idSitioSeleccionado = CInt(drpSitio.SelectedValue)
                    ds.TblRespuestasCheckListPruebas(cont).idTecnicaAuditoriaControl = CInt(lblIdTecnicaControl.Text)
                    ds.TblRespuestasCheckListPruebas(cont).idRespuestaEmpresa = CInt(drp.SelectedValue)
                    ds.TblRespuestasCheckListPruebas(cont).Comentario = txtComentario.Text
                    cont = cont + 1
                End If
            End If
        Next
        Try
            For Each rowe As LogicaNegocio.DsRespuestasCkeckListPruebas.TblRespuestasCheckListPruebasRow In ds.TblRespuestasCheckListPruebas
                dao.GuardarRespuestasPruebasCumplimiento(rowe)
            Next
            lblTecnicaseleccionada.Text = drpTecnicasVerificacion.SelectedValue
            lblSitioSeleccionado.Text = drpSitio.SelectedValue
            ' Cargarsitio runs after the saves so that the site status and SitiosTerminados are
            ' recounted from the new answers.
            Cargarsitio()
            drpSitio.SelectedValue = lblSitioSeleccionado.Text
            CargarTecnica()
            drpTecnicasVerificacion.SelectedValue = lblTecnicaseleccionada.Text
            ValidarEstados()
            CargarControl()
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            Throw

        End Try
    End Sub
    ''' <summary>
    ''' Deletes the stored reasons for one site and technique control pair.
    ''' </summary>
    Public Sub EliminarMotivosdeIncumplimiento(ByVal sitio As Integer, ByVal TecnicaAuditoriaControl As Integer)
        Dim dao As New audEjecutarAuditoria.audDaoMotivosIncumplimiento
        dao.QuitarMotivosdeincumplimientopoIdTecnicaAuditoriaControlySitio(sitio, TecnicaAuditoriaControl)
    End Sub
    ''' <summary>
    ''' Deletes the stored answer for the pair, passing both ids as strings, and then rebinds the
    ''' grid straight away with the current selections.
    ''' </summary>
    Public Sub EliminarRespuesta(ByVal sitio As Integer, ByVal TecnicaAuditoriaControl As Integer)
        Try
            Dim check As New audEjecutarAuditoria.audDaoCheckList
            check.QuitarRespuesta(CStr(sitio), CStr(TecnicaAuditoriaControl))
            CargarControl()
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' "SELECCIONAR" sends the user to AsignarMotivos with the control id from CommandArgument and
    ''' the row's stored answer id. The cast assumes that every command in this grid comes from a
    ''' LinkButton.
    ''' </summary>
    Protected Sub gvControlesRespuesta_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvControlesRespuesta.RowCommand
        Dim row As GridViewRow = CType(CType(e.CommandSource, LinkButton).NamingContainer, GridViewRow)
        Dim lblIdRespuestaEmpresa As Label = CType(row.FindControl("lblIdRespuestaEmpresa"), Label)

        Try
            Select Case e.CommandName
                Case "SELECCIONAR"
                    Response.Redirect("AsignarMotivos.aspx?idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idSitioSeleccionado=" & drpSitio.SelectedValue & "&idTecnicaAuditoriaControl=" & e.CommandArgument & "&id=" & Request("id") & "&idRespuestaEmpresa=" & lblIdRespuestaEmpresa.Text)
            End Select
            ' Reached only for other command names, because the redirect ends the request.
            validarPermisos()
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio

        End Try
    End Sub

    ''' <summary>
    ''' Maps the drpReportes values "2", "3" and "4" to report pages and passes the same query
    ''' parameters to each. Any other value leaves the page unchanged.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click

        Dim reporte As String = drpReportes.SelectedValue
        If reporte = "2" Then
            Response.Redirect("~/Reportes/audEtapa6/ListaComprobacionDiligenciada.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

        ElseIf reporte = "3" Then

            Response.Redirect("~/Reportes/audEtapa6/MotivosIncumplimientoporSitio.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

        ElseIf reporte = "4" Then

            Response.Redirect("~/Reportes/audEtapa6/ListaComprobacionDiligenciadaporAmenaza.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        End If
    End Sub

End Class
