Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Data

Partial Public Class InformeAuditoria
    Inherits BasePage


    ''' <summary>
    ''' On the first request only, the query-string ids are copied into labels so the helper methods
    ''' below read them from there. The order matters: CargarSitio binds gvSitio, and ValidarEstados
    ''' then walks its rows.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then

            lblIdMenu.Text = Request("id")

            ' The page title and the heading come from the same "Menu" global resource, keyed by
            ' "m" plus the menu id, so id X reads key "mX".
            Me.Page.Title = CType(GetGlobalResourceObject("Menu", "m" + lblIdMenu.Text), String)

            lblInformeAreaySitio.Text = CType(GetGlobalResourceObject("Menu", "m" + lblIdMenu.Text), String)

            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudio.Text = Request("idEstudio")

            ' The label text is passed to an Integer parameter, so a missing or non-numeric
            ' idEstudio throws here.
            ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)


            'se carga el menú de la página en el Master
            CargarSitio()
            ' ValidarEstados loops over gvSitio.Rows. Calling it before CargarSitio has bound the
            ' grid would find no rows, and every per-site count would stay zero.
            ValidarEstados()
            'Se carga el menú
            Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same company, study and user ids go into the breadcrumb links, so pages reached
            ' from them keep this context.
            Dim variables As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario")
            masterPage.RutaPagina(Request("id"), variables)

        End If
    End Sub

    ''' <summary>
    ''' Se obtienen los nombres del Estudio y la Empresa para pintarlos en la pantalla, y son 
    ''' obtenidos a partir del id del Estudio que se tiene de un querystring
    ''' </summary>
    ''' <param name="idEstudio">id del estudio</param>
    ''' <remarks>Diseño Detallado - Módulo Ejecutar Auditoria - Informe Auditoria</remarks>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        'Se consultan los servicios que se requieren.
        Dim dsEstudio As DsEstudio
        ' The service is fetched from the locator by key and cast to the stage-one interface.
        ' CargarEstudio returns a typed dataset holding the study and company names.
        Dim sistema As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
            CType(LocalizadorServicios.ObtenerServicio( _
            LocalizadorServicios.SistemaGestionRiesgosEtapaUno), _
            SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        'Se obtiene toda la información del Estudio
        dsEstudio = sistema.CargarEstudio(idEstudio)
        'Se pintan los datos
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        ' Only the first row of TblEstudio is read, so an empty result throws on index 0.
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Se carga el grid de Sitios que se seleccionaron para validarles la información y se 
    ''' puedan obtener los datos de los reportes
    ''' </summary>
    ''' <remarks>Diseño Detallado - Módulo Ejecutar Auditoria - Informe Auditoria</remarks>
    Private Sub CargarSitio()
        ' Three steps: first the menu states are set from whether SitioTecnicaCifraSinMotivo
        ' returns rows, then the site grid is bound, then the states are set again if any row has
        ' a hidden checkbox.
        Dim mapDao3 As New SiteMapDao
        Dim audDaocuestionario As New audEtapaSiete.audDaoCuestionario

        ' Se verifica si hay áreas para informes
        Dim dsSitiosinforme As DataSet = audDaocuestionario.SitioTecnicaCifraSinMotivo(
        CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "")
        ' When rows exist, the state range ends at the fixed code "040407020502". Otherwise it
        ' ends at the larger of the last finished menu code and "0404070301".
        If dsSitiosinforme.Tables(0).Rows.Count > 0 Then
            mapDao3.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "040407020501", "040407020502")
        Else
            Dim codigoMaxeimo As String = mapDao3.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            ' The comparison is on strings, character by character. For example, "0404070401" >
            ' "0404070301" holds because the eighth character '4' is greater than '3', so the last
            ' finished code is used.
            Dim menor As String = IIf(codigoMaxeimo > "0404070301", codigoMaxeimo, "0404070301")
            mapDao3.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "040407020501", menor)
        End If

        Dim audDaoactor As New audEjecutarAuditoria.audDaoCartaAuditoria
        'se agrega validación, para identificar si el usuario tiene perfil de cliente o diferente de 
        'auditor senior que se está logueado en la aplicación. Solo un usuario logueado tiene el perfil 17 que es Alvozo
        Dim daousuario As New ConfiguracionEmpresa.DaoUsuario
        ' The user's profile for this company and study is looked up with the session user id. Row
        ' 0 is read directly, so an empty result throws.
        Dim dsPerfilUsuario As DataSet = daousuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text))
        ' The session user id is passed as the filter only when the profile is 17. For any other
        ' profile an empty string is sent to ConsultarSitiosParaInforme.
        Dim idUsuario As String = IIf(dsPerfilUsuario.Tables(0).Rows(0).Item("idPerfil") = 17, CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario), "")
        ' Left(id, 6) keeps the first six characters of the menu id as the stage code. The same
        ' code is used by every query in this page.
        Dim dsAlineacion As DataSet = audDaoactor.ConsultarSitiosParaInforme(CInt(lblIdEstudio.Text), Left(Request("id"), 6), "", idUsuario)

        ' DataBind raises gvSitios_RowDataBound once for each row, which can append messages to
        ' lblFaltanSitiosoHallazgos. When there are no rows the grid is hidden and the loop below
        ' does nothing.
        If dsAlineacion.Tables(0).Rows.Count > 0 Then
            gvSitio.DataSource = dsAlineacion.Tables(0)
            gvSitio.DataBind()
            gvSitio.Visible = True
        Else
            gvSitio.Visible = False
        End If
        ' One row with a hidden checkbox is enough to apply the same state update as the first
        ' branch above, so the loop exits after the first hit.
        For Each row As GridViewRow In gvSitio.Rows
            If Not CType(row.FindControl("chkSitio"), CheckBox).Visible Then
                mapDao3.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "040407020501", "040407020502")
                Exit For
            End If
        Next
        'Se carga el menú
        Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
        Dim variables As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idEstudio=" + lblIdEstudio.Text + "&idUsuario=" + Request("idUsuario")
        ' The master menu is loaded for section "0404" with level 8. ValidarEstados loads it again
        ' after it has checked the sites.
        masterPage.CargarMenu("0404", 8, variables, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
    End Sub

    ''' <summary>
    ''' The header checkbox's state is copied to every row checkbox, hidden ones included. The print
    ''' button skips hidden rows anyway.
    ''' </summary>
    Protected Sub chkTodos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        For Each row As GridViewRow In gvSitio.Rows
            CType(row.FindControl("chkSitio"), CheckBox).Checked = CType(sender, CheckBox).Checked
        Next
    End Sub

    ''' <summary>
    ''' Builds a comma list from the text of cell 1 of each row that is both checked and visible.
    ''' For example, sites 3 and 7 give "3,7," and the trailing comma is cut to "3,7".
    ''' </summary>
    Protected Sub btnImprimirSitio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirSitio.Click
        Dim selSitio As String = ""
        For Each row As GridViewRow In gvSitio.Rows
            If CType(row.FindControl("chkSitio"), CheckBox).Checked And CType(row.FindControl("chkSitio"), CheckBox).Visible Then
                selSitio = selSitio & row.Cells(1).Text & ","
            End If
        Next
        ' The warning is hidden first so that a message from an earlier click does not stay on
        ' screen after a valid selection.
        lblNoSitiosSel.Visible = False
        If selSitio <> "" Then
            selSitio = Left(selSitio, Len(selSitio) - 1)
            ' The report cover page gets the original query-string values plus the selected site
            ' list in Sitio.
            Response.Redirect("~/Reportes/audEtapa7/PortadaInformeAuditoria.aspx?idEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id") + "&Sitio=" + selSitio)
        Else
            lblNoSitiosSel.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "SeleccionSitiosinformeobligatoria")))
            lblNoSitiosSel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' For each data row, the site id is read from lblSitioSeleccionado and its letter-delivery
    ''' data is loaded. Hallazgos are checked only when EstadoInforme is 1 with periodoRevisado set,
    ''' or 2 with ValidadorInforme set. All other cases leave the row as it is.
    ''' </summary>
    Protected Sub gvSitios_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvSitio.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lbl As Label = CType(e.Row.FindControl("lblSitioSeleccionado"), Label)
            Dim chk As CheckBox = CType(e.Row.FindControl("chkSitio"), CheckBox)

            Dim audDaoactor As New audEjecutarAuditoria.audDaoCartaAuditoria
            ' The arguments are the stage code, the company and study from the query string, the
            ' row's site, 0, "SA" and an empty string.
            Dim dsPasoAudi As DataSet = audDaoactor.ConsultardatosGeneralCartaEntrega(Left(Request("id"), 6), CInt(Request("idEmpresa")), CInt(Request("idEstudio")), CInt(lbl.Text), 0, "SA", "")
            If dsPasoAudi.Tables(0).Rows.Count > 0 Then
                If dsPasoAudi.Tables(0).Rows(0).Item("EstadoInforme") Is DBNull.Value Then

                Else
                    If dsPasoAudi.Tables(0).Rows(0).Item("EstadoInforme") IsNot DBNull.Value Then
                        If dsPasoAudi.Tables(0).Rows(0).Item("EstadoInforme") = 1 Then
                            If dsPasoAudi.Tables(0).Rows(0).Item("periodoRevisado") IsNot DBNull.Value Then
                                'hllazgos por sitio
                                validarDocumentacionHallazgosporSitio(CInt(lbl.Text), chk)
                            End If
                        ElseIf dsPasoAudi.Tables(0).Rows(0).Item("EstadoInforme") = 2 Then
                            If dsPasoAudi.Tables(0).Rows(0).Item("ValidadorInforme") IsNot DBNull.Value Then
                                'hllazgos por sitio
                                validarDocumentacionHallazgosporSitio(CInt(lbl.Text), chk)
                            End If
                        End If

                    End If
                End If
            ElseIf dsPasoAudi.Tables(0).Rows.Count = 0 Then
            End If
        End If
    End Sub

#Region "HALLAZGOS"

    ''' <summary>
    ''' Counts the site's hallazgos that are unanswered, have no recommendations or have no
    ''' validation. If any exist, the hallazgos message is appended. If none exist, the opinion
    ''' query is checked, and when it has no rows the opinion message is appended. &amp;= makes the
    ''' messages build up across all bound rows.
    ''' </summary>
    Sub validarDocumentacionHallazgosporSitio(ByVal idSitio As Integer, ByVal chkSitio As CheckBox)

        Dim daoHallazgo As New audEjecutarAuditoria.audDaoHallazgos
        Dim daorecomendacion As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos

        Dim dsValidacion As DataSet
        Dim audDaovalidacionhallazgos As New audEjecutarAuditoria.audDaoValidacionHallazgo
        Dim cont As Integer = 0
        Dim dshallazgosporSitioyAmenaza As DataSet = daoHallazgo.ConsultarHallazgosporSitioyAmenaza(idSitio, CInt(Request("idEstudio")), Left(Request("id"), 6), "")
        If dshallazgosporSitioyAmenaza.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dshallazgosporSitioyAmenaza.Tables(0).Rows
                Dim dsRecomendaciones As DataSet = daorecomendacion.ConsultarrecomendacionesHallazgos(row.Item("idHallazgo"), "")

                dsValidacion = audDaovalidacionhallazgos.ConsultarvalidacionHallazgo(row.Item("idHallazgo"), "")
                ' Or evaluates all three conditions, but each hallazgo adds at most one. For
                ' example, three hallazgos where one lacks recommendations and another lacks
                ' validation give cont = 2.
                If row.Item("Respondido") = False Or dsRecomendaciones.Tables(0).Rows.Count = 0 Or dsValidacion.Tables(0).Rows.Count = 0 Then
                    cont = cont + 1

                End If

            Next
            If cont > 0 Then
                lblFaltanSitiosoHallazgos.Text &= " " + String.Format(CStr(GetGlobalResourceObject("idioma", "FaltansitiosDocumentarHallazgos")))

            ElseIf cont = 0 Then
                Dim audDaoopinion As New audEjecutarAuditoria.audDaoOpinionAuditorPruebas
                Dim dsOP As DataSet = audDaoopinion.ConsultaropinionPruebas(Left(Request("id"), 6), CInt(Request("idEstudio")), "SA", idSitio, 0)
                If dsOP.Tables(0).Rows.Count = 0 Then
                    lblFaltanSitiosoHallazgos.Text &= " " + String.Format(CStr(GetGlobalResourceObject("idioma", "FaltansitiosOpinar")))
                ElseIf dsOP.Tables(0).Rows.Count > 0 Then

                End If
            End If

        End If

    End Sub

#End Region

#Region "ValidarEstados"
    ''' <summary>
    ''' Walks the bound grid and tallies sites with incomplete hallazgos, sites with a hidden
    ''' checkbox and whether any site lacks an opinion. With these tallies, the checklist-pending
    ''' sites and the highest finished step, it either advances the menu states or lists what is
    ''' missing.
    ''' </summary>
    Sub ValidarEstados()
        Dim ddsMaximo As Data.DataSet
        Dim daoEst As New audEjecutarAuditoria.audDaoEstadosEtapas
        Dim daoSitioSelCar As New audEjecutarAuditoria.audDaoCartaAuditoria
        ddsMaximo = daoEst.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
        Dim sitioMapDao As SiteMapDao = SiteMapDao.ObtenerInstancia()

        Dim masterPage As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
        Dim variables As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") _
                    + "&idEstudio=" + lblIdEstudio.Text
        Dim dsitios As DataSet = daoSitioSelCar.ConsultarSitioSeleccionadosCheckListEnEstadoEstudio(CInt(lblIdEstudio.Text), Left(Request("id"), 6))
        Dim audDaoOpinionAuditorPruebas As New audEjecutarAuditoria.audDaoOpinionAuditorPruebas
        Dim dahallazgo As New audEjecutarAuditoria.audDaoHallazgos
        Dim daorecomendacion As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim daovalidacionhallazgo As New audEjecutarAuditoria.audDaoValidacionHallazgo
        Dim cont As Integer = 0
        Dim cont2 As Integer = 0
        Dim cont3 As Integer = 0
        Dim selecquellevo As Integer = 0
        Dim todossitios As Integer = 0
        Dim todosOpiniones As Integer = 0
        Dim todosHallz As Integer = 0
        For Each row As GridViewRow In gvSitio.Rows
            Dim lblSitio As Label = CType(row.FindControl("lblSitioSeleccionado"), Label)
            Dim chkSitio As CheckBox = CType(row.FindControl("chkSitio"), CheckBox)

            Dim audDaoopinion As New audEjecutarAuditoria.audDaoOpinionAuditorPruebas
            Dim dsOP As DataSet = audDaoopinion.ConsultaropinionPruebas(Left(Request("id"), 6), CInt(Request("idEstudio")), "SA", CInt(lblSitio.Text), 0)
            If dsOP.Tables(0).Rows.Count = 0 Then
                cont2 = cont2 + 1
            End If
            Dim dshallazgosporSitioyAmenaza As DataSet = dahallazgo.ConsultarHallazgosporSitioyAmenaza(CInt(lblSitio.Text), CInt(Request("idEstudio")), Left(Request("id"), 6), "")
            For Each rowH As DataRow In dshallazgosporSitioyAmenaza.Tables(0).Rows
                Dim dsRecomendaciones As DataSet = daorecomendacion.ConsultarrecomendacionesHallazgos(rowH.Item("idHallazgo"), "")

                Dim dsValidacion As DataSet = daovalidacionhallazgo.ConsultarvalidacionHallazgo(rowH.Item("idHallazgo"), "")
                If rowH.Item("Respondido") = False Or dsRecomendaciones.Tables(0).Rows.Count = 0 Or dsValidacion.Tables(0).Rows.Count = 0 Then
                    cont = cont + 1

                End If


            Next
            If cont > 0 Then
                todosHallz = todosHallz + 1
            End If
            If cont2 > 0 Then
                todosOpiniones = todosOpiniones + 1

            End If
            If chkSitio.Visible = False Then
                todossitios = todossitios + 1
            End If
            cont = 0
        Next
        ' Nothing may be pending, and the highest finished step must sort below the current id as
        ' a string. Because this is And and not AndAlso, ddsMaximo's Rows(0) is always read, so an
        ' empty result throws even when an earlier condition is already false.
        If dsitios.Tables(0).Rows.Count = 0 And todosOpiniones = 0 And todosHallz = 0 And todossitios = 0 _
            And ddsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
            ' Only stage "040407" moves the states forward to the range
            ' "0404070205".."0404070301". For any other stage only the menu is reloaded.
            If Left(Request("id"), 6) = "040407" Then
                sitioMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070205", "0404070301")

            End If
            masterPage.CargarMenu("0404", 8, variables, (Request("idEstudio")), CInt(Request("idEmpresa")))
        ElseIf dsitios.Tables(0).Rows.Count > 0 Or todossitios > 0 Or todosOpiniones > 0 Or todosHallz > 0 Then
            If Left(Request("id"), 6) = "040407" Then
                Dim faltan As String = ""
                If dsitios.Tables(0).Rows.Count > 0 Then
                    faltan &= Me.GetGlobalResourceObject("Idioma", "FaltansitiosResponderChecklist") & ". "
                End If
                If todosHallz > 0 Then
                    faltan &= Me.GetGlobalResourceObject("Idioma", "FaltansitiosDocumentarHallazgos") & ". "
                End If

                If todosOpiniones > 0 Then
                    faltan &= Me.GetGlobalResourceObject("Idioma", "FaltansitiosOpinar") & ". "
                End If
                lblFalta.Text = faltan
                ' The label is shown only when at least one missing item was added.
                lblFalta.Visible = Not faltan = ""


                ' The states fall back to the range ending at "040407020502", the same range
                ' CargarSitio sets when the informe sites query returns rows.
                sitioMapDao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040407020501", "040407020502")


            End If
            ' The menu is reloaded after the states change, so that it shows the range that was
            ' just set.
            masterPage.CargarMenu("0404", 8, variables, (Request("idEstudio")), CInt(Request("idEmpresa")))
        End If

    End Sub
#End Region

End Class
