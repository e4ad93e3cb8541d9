Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Web

''' <summary>
''' Lists the sites of a study in a grid, lets the user tick sites for a detailed report, and on
''' first load marks sites with pending work and updates stage states through SiteMapDao.
''' </summary>
Public Class ListaSitiosInFormeE6porSitioAmenazaDetallado
    Inherits BasePage


    ''' <summary>
    ''' Set from the IdEmpresa request value only on the first load. Each request gets a new page
    ''' instance, so on postbacks this field stays 0.
    ''' </summary>
    Private idEmpresa As Int32
    ''' <summary>
    ''' All work happens on the first request only. Order matters: ConsultarSitosparaInforme binds
    ''' the grid, which raises RowDataBound for each site and fills lblSitiosCompletar.
    ''' ValidarEstados then walks the bound rows, so calling it before binding would give an empty
    ''' loop and all-zero counters.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            Dim myMaster As EncabezadoAudap = Me.Master
            Dim parametros As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            myMaster.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            myMaster.RutaPagina("040406020502", parametros)

            ' Without IdEmpresa only the menu and breadcrumb are set up. The names stay blank, the
            ' grid is not bound and no state is updated.
            If Not IsNothing(Request("IdEmpresa")) Then
                ObtenerNombresDeEstudioYEmpresa(Request("idEstudio"))
                idEmpresa = Request("IdEmpresa")
                ConsultarSitosparaInforme()
                ValidarEstados()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the sites in the grid to decide the stage state. If nothing is pending it marks the
    ''' next step done; otherwise it sets the validation step and, for the 040406 prefix, lists what
    ''' is missing. The first six characters of the id request value choose the stage prefix used in
    ''' every query.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim daoEstadosEtapas As New audDaoEstadosEtapas
        Dim maximapasoSitioAmenzaTerminado As DataSet = daoEstadosEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim appDao As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
        Dim slitiosPruebas As CheckBox
        Dim ObjEtapa6 As EncabezadoAudap = Me.Master
        Dim countSitios As Integer
        Dim contadorHallazgos As Integer
        Dim countRecomendaciones As Integer
        Dim contadorValidacion As Integer
        Dim VerHallazgos As audDaoValidacionHallazgo
        Dim parametros As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        Dim reecheck As DataSet
        Dim objCarta As New audDaoCartaAuditoria()
        Dim opinion As audDaoOpinionAuditorPruebas
        Dim dssOpinion As DataSet
        Dim lblSitio As Label
        Dim dtsHallazgos As DataSet
        Dim oHallazgos As audDaoHallazgos
        Dim oRcomendacionHallazgos As audDaoRecomendacionesHallazgos
        Dim drsRecomendacionesHallazgos As DataSet
        Dim drsValidacionHallazgo As DataSet
        countSitios = 0
        ' Any row returned here is enough to block the completed transition and, for prefix
        ' 040406, to add the checklist message.
        reecheck = objCarta.ConsultarSitioSeleccionadosCheckListEnEstadoEstudio(Request("idEstudio"), Left(Request("id"), 6))
        opinion = New audDaoOpinionAuditorPruebas()
        oHallazgos = New audDaoHallazgos()
        oRcomendacionHallazgos = New audDaoRecomendacionesHallazgos()
        VerHallazgos = New audDaoValidacionHallazgo()
        contadorHallazgos = 0
        countRecomendaciones = 0
        contadorValidacion = 0


        ' Per site, countSitios is never reset, so once one site lacks an opinion
        ' contadorValidacion grows for that site and every later one. For example, with three
        ' sites where only the first lacks an opinion, contadorValidacion ends at 3.
        ' contadorHallazgos is reset at the end of each pass, so countRecomendaciones counts sites
        ' with at least one incomplete finding.
        For Each rowSitios As GridViewRow In gvAreasYOficinasPruebas.Rows
            lblSitio = rowSitios.FindControl("lblSitioSeleccionado")
            slitiosPruebas = rowSitios.FindControl("chkSitio")

            opinion = New audDaoOpinionAuditorPruebas
            ' An empty result for the site under type "SA" means no auditor opinion has been
            ' recorded for it.
            dssOpinion = opinion.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "SA", lblSitio.Text, 0)
            If dssOpinion.Tables(0).Rows.Count = 0 Then
                countSitios = countSitios + 1
            End If
            dtsHallazgos = oHallazgos.ConsultarHallazgosporSitioyAmenaza(lblSitio.Text, Request("idEstudio"), Left(Request("id"), 6), "")
            For Each rowHallazgos As DataRow In dtsHallazgos.Tables(0).Rows
                drsRecomendacionesHallazgos = oRcomendacionHallazgos.ConsultarrecomendacionesHallazgos(rowHallazgos("idHallazgo"), "")

                drsValidacionHallazgo = VerHallazgos.ConsultarvalidacionHallazgo(rowHallazgos("idHallazgo"), "")
                ' A finding is incomplete if it is not answered, has no recommendation rows or has
                ' no validation rows. Because Or does not short-circuit, all three parts are
                ' evaluated, but both queries have already run anyway.
                If rowHallazgos("Respondido") = False Or (drsRecomendacionesHallazgos.Tables(0).Rows.Count) = 0 Or (drsValidacionHallazgo.Tables(0).Rows.Count) = 0 Then
                    contadorHallazgos = contadorHallazgos + 1
                End If
            Next
            If contadorHallazgos > 0 Then
                countRecomendaciones = countRecomendaciones + 1
            End If
            If countSitios > 0 Then
                contadorValidacion = contadorValidacion + 1
            End If
            contadorHallazgos = 0
        Next
        ' Completion needs no checklist rows, both counters at zero, and the stored maximum step
        ' below the trimmed id. If nothing is pending but that comparison fails, neither branch
        ' runs and no state changes. Rows(0) expects the maximum-step query to return at least one
        ' row.
        If reecheck.Tables(0).Rows.Count = 0 And contadorValidacion = 0 And countRecomendaciones = 0 And maximapasoSitioAmenzaTerminado.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
            ' Only prefixes 040406 and 040407 have state codes here. Any other prefix only reloads
            ' the menu.
            If Left(Request("id"), 6) = "040406" Then
                appDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060205", "0404060301")
            ElseIf Left(Request("id"), 6) = "040407" Then
                appDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070205", "0404070301")
            End If
            ' The menu is loaded again so it shows the states just written. Page_Load had already
            ' built it from the previous states.
            ObjEtapa6.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("idEmpresa"))
        ElseIf reecheck.Tables(0).Rows.Count > 0 Or countRecomendaciones > 0 Or contadorValidacion > 0 Then
            If Left(Request("id"), 6) = "040406" Then
                ''*** Nuevo estado para Validar ***
                appDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040406020501", "040406020502")
                If reecheck.Tables(0).Rows.Count > 0 Then
                    ' Messages are appended with a leading space, so several can add up in one
                    ' label. Prefix 040407 gets the state change but no messages.
                    Me.lblFaltanSitiosoHallazgos.Text &= " " & String.Format(CStr(GetGlobalResourceObject("idioma", "FaltansitiosResponderChecklist")))
                End If
                If countRecomendaciones > 0 Then
                    Me.lblFaltanSitiosoHallazgos.Text &= " " & String.Format(CStr(GetGlobalResourceObject("idioma", "FaltansitiosDocumentarHallazgos")))
                End If

                If contadorValidacion > 0 Then
                    Me.lblFaltanSitiosoHallazgos.Text &= " " & String.Format(CStr(GetGlobalResourceObject("idioma", "FaltansitiosOpinar")))
                End If
            ElseIf Left(Request("id"), 6) = "040407" Then
                appDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040407020501", "040407020502")

            End If

            ObjEtapa6.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("idEmpresa"))
        End If
    End Sub
    ''' <summary>
    ''' Fills the study and company labels from the first row of the study table. The request value
    ''' is converted implicitly to Integer by the ByVal parameter.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim servicio As LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dataSetEstudio As LogicaNegocio.DsEstudio = servicio.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = dataSetEstudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dataSetEstudio.TblEstudio(0).nombreEmpresa
    End Sub
    ''' <summary>
    ''' Binds the grid with the sites for the study and stage prefix. A user whose profile id is 17
    ''' gets sites filtered by their own session user id, and everyone else gets the unfiltered list
    ''' (empty string). The code reads the first profile row without checking that one exists.
    ''' </summary>
    Private Sub ConsultarSitosparaInforme()
        Dim dtsGetAreasYPruebas As DataSet
        Dim objCarta As New audDaoCartaAuditoria()
        Dim perfilFiltro As DataSet
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        perfilFiltro = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Request("idEstudio"))
        If perfilFiltro.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dtsGetAreasYPruebas = objCarta.ConsultarSitiosParaInforme(Request("idEstudio"), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            dtsGetAreasYPruebas = objCarta.ConsultarSitiosParaInforme(Request("idEstudio"), Left(Request("id"), 6), "", "")
        End If


        ' An empty result hides the grid without binding it. The grid then has no rows, so
        ' ValidarEstados counts nothing and the button handler builds an empty selection.
        If dtsGetAreasYPruebas.Tables(0).Rows.Count > 0 Then
            gvAreasYOficinasPruebas.DataSource = dtsGetAreasYPruebas.Tables(0)
            gvAreasYOficinasPruebas.DataBind()
            gvAreasYOficinasPruebas.Visible = True
        Else
            gvAreasYOficinasPruebas.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the header checkbox state to every enabled row checkbox. Disabled rows keep their own
    ''' value, and header or footer rows are skipped by the row-type test.
    ''' </summary>
    Protected Sub chkTodos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim chxEncabezado As CheckBox = DirectCast(sender, CheckBox)
        Dim chxElemento As CheckBox
        Dim gvr As GridViewRow
        For i As Integer = 0 To gvAreasYOficinasPruebas.Rows.Count() - 1
            gvr = gvAreasYOficinasPruebas.Rows(i)
            If gvr.RowType = DataControlRowType.DataRow Then
                chxElemento = DirectCast(gvr.FindControl("chkSitio"), CheckBox)
                If chxElemento.Enabled Then
                    chxElemento.Checked = chxEncabezado.Checked
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' The site ids are taken from the text of the second cell, not from the lblSitioSeleccionado
    ''' label used elsewhere.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Dim sitiosSeleccionado As String = ""
        For Each row As GridViewRow In gvAreasYOficinasPruebas.Rows
            Dim chxSitio As CheckBox = DirectCast(row.FindControl("chkSitio"), CheckBox)

            If chxSitio.Checked = True Then
                ' Builds a comma list. For example, sites 12 and 15 give "12,15,", and the Left
                ' call then trims it to "12,15".
                sitiosSeleccionado += row.Cells(1).Text & ","
            End If
        Next
        ' With nothing ticked the page shows the required-selection message and stays put instead
        ' of redirecting.
        If sitiosSeleccionado = "" Then
            Me.lblNoSitiosSel.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "SeleccionSitiosinformeobligatoria")))
            Me.lblNoSitiosSel.Visible = True
        Else
            sitiosSeleccionado = Left(sitiosSeleccionado, Len(sitiosSeleccionado) - 1)
            Response.Redirect("~/Reportes/audEtapa6/InFormeCumplimientoporSitioAmenazaDetallado.aspx?idEmpresa=" & Request("idEmpresa") & _
                              "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & _
                              "&idSitiosSeleccionados=" & sitiosSeleccionado)
        End If

    End Sub
    ''' <summary>
    ''' For each data row, reads the general letter data for the site under type "SA". A missing row
    ''' or a null EstadoInforme ends the check. State 1 needs periodoRevisado and state 2 needs
    ''' ValidadorInforme before the documentation check runs. Any other state value does nothing.
    ''' </summary>
    Protected Sub gvAreasYOficinasPruebas_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvAreasYOficinasPruebas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblSitio As System.Web.UI.WebControls.Label
            Dim sitiosPruebas As CheckBox
            Dim objCarta As New audDaoCartaAuditoria()
            lblSitio = e.Row.FindControl("lblSitioSeleccionado")
            sitiosPruebas = e.Row.FindControl("chkSitio")

            Dim dsResultadosCarta As DataSet
            dsResultadosCarta = objCarta.ConsultardatosGeneralCartaEntrega(Left(Request("id"), 6), Request("idEmpresa"), Request("idEstudio"), lblSitio.Text, 0, "SA", "")
            If dsResultadosCarta.Tables(0).Rows.Count > 0 Then
                If dsResultadosCarta.Tables(0).Rows(0).Item("EstadoInforme") Is System.DBNull.Value Then
                    Exit Sub
                ElseIf dsResultadosCarta.Tables(0).Rows(0).Item("EstadoInforme") IsNot System.DBNull.Value Then
                    If dsResultadosCarta.Tables(0).Rows(0).Item("EstadoInforme") = 1 Then
                        If dsResultadosCarta.Tables(0).Rows(0).Item("periodoRevisado") IsNot System.DBNull.Value Then
                            validarDocumentacionHallazgosporSitio(lblSitio.Text)
                        End If
                    ElseIf dsResultadosCarta.Tables(0).Rows(0).Item("EstadoInforme") = 2 Then
                        If dsResultadosCarta.Tables(0).Rows(0).Item("ValidadorInforme") IsNot System.DBNull.Value Then
                            validarDocumentacionHallazgosporSitio(lblSitio.Text)
                        End If
                    End If
                End If
            ElseIf dsResultadosCarta.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If


        End If
    End Sub

    ''' <summary>
    ''' Applies the same incomplete-finding rule as ValidarEstados, but for one site. The opinion is
    ''' checked only when every finding is complete, so at most one message is added per site.
    ''' Messages from all sites accumulate in lblSitiosCompletar. The label text is converted to
    ''' Integer on the call.
    ''' </summary>
    Sub validarDocumentacionHallazgosporSitio(ByVal idSitio As Integer)
        Dim oHallazgos As audDaoHallazgos
        Dim oRcomendacionHallazgos As audDaoRecomendacionesHallazgos
        Dim VerHallazgos As audDaoValidacionHallazgo
        Dim drsHallazgos As DataSet
        Dim drsRecomendacionesHallazgos As DataSet
        Dim drsValidacionHallazgo As DataSet
        Dim countHallazgos As Integer
        countHallazgos = 0
        oHallazgos = New audDaoHallazgos()
        oRcomendacionHallazgos = New audDaoRecomendacionesHallazgos()
        VerHallazgos = New audDaoValidacionHallazgo()
        drsHallazgos = oHallazgos.ConsultarHallazgosporSitioyAmenaza(idSitio, Request("idEstudio"), Left(Request("id"), 6), "")


        For Each rowHallazgos As DataRow In drsHallazgos.Tables(0).Rows
            drsRecomendacionesHallazgos = oRcomendacionHallazgos.ConsultarrecomendacionesHallazgos(rowHallazgos("idHallazgo"), "")
            drsValidacionHallazgo = VerHallazgos.ConsultarvalidacionHallazgo(rowHallazgos("idHallazgo"), "")
            If rowHallazgos("Respondido") = False Or (drsRecomendacionesHallazgos.Tables(0).Rows.Count) = 0 Or (drsValidacionHallazgo.Tables(0).Rows.Count) = 0 Then
                countHallazgos = countHallazgos + 1
            End If
        Next

        ' One incomplete finding is enough to add the documenting message, whatever the number of
        ' findings.
        If countHallazgos > 0 Then
            Me.lblSitiosCompletar.Text += " " & GetGlobalResourceObject("idioma", "FaltansitiosDocumentarHallazgos")
        ElseIf countHallazgos = 0 Then
            Dim opinion As audDaoOpinionAuditorPruebas
            Dim dssOpinion As DataSet
            opinion = New audDaoOpinionAuditorPruebas()
            dssOpinion = opinion.ConsultaropinionPruebas(Left(Request("id"), 6), Request("idEstudio"), "SA", idSitio, 0)
            ' No opinion row for this site under type "SA" adds the opinion message.
            If dssOpinion.Tables(0).Rows.Count = 0 Then
                Me.lblSitiosCompletar.Text += " " & GetGlobalResourceObject("idioma", "FaltansitiosOpinar")
            End If
        End If

    End Sub

End Class
