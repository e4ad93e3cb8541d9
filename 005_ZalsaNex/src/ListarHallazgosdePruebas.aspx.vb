Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl
Imports System.Data
Imports System.Web.UI.WebControls
Public Class ListarHallazgosdePruebas
    Inherits BasePage
    ''' <summary>
    ''' Counts grid rows rendered as not fully documented: each RowDataBound call that takes the
    ''' "No"/"Agregar" branch adds one. A new page instance serves each request, so it starts at 0
    ''' every time.
    ''' </summary>
    Dim contador As Integer = 0
    ''' <summary>
    ''' Holds the number of undocumented findings for the site being examined. Cargarsitio and
    ''' validarEstados both reset it to 0 after each site, so one site's result never carries into
    ''' the next.
    ''' </summary>
    Private ContadorHallazgossinDocumentar As Integer = 0
    ''' <summary>
    ''' Counts every fully documented finding across all sites in validarEstados and is never reset
    ''' inside the loop. It only decides whether btnReporte is enabled; a single documented finding
    ''' anywhere is enough.
    ''' </summary>
    Private ContadorHallazgosDocumentados As Integer = 0
    ''' <summary>
    ''' All loading runs only on the first GET. Postbacks rely on the dropdown and labels keeping
    ''' their state, and the grid is re-queried by its own handlers.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            Dim obj As New audConfiguracionAuditoria.audDaoTipoAuditoria
            Dim ds As DataSet
            'Se piden todos los datos, apesar que no se obtienen los IE y las CR
            'El parametro es 0 porque se solicitan los datos de todos los tipos de auditoria
            ds = obj.ConsultarTipoAuditoriaPorid(0)
            ' The company id is HTML-encoded before it is shown. The study name is looked up only
            ' when both IdEmpresa and IdEstudio are present.
            If IsNothing(Request("IdEmpresa")) = False Then
                Me.lblIdEmpresa.Text = Server.HtmlEncode(Request("IdEmpresa"))


                If IsNothing(Request("IdEstudio")) = False Then
                    ' CType throws if IdEstudio is not numeric text.
                    Me.obtenerNombreEmpresaAndEstudio(CType(Request("IdEstudio"), Integer))
                End If

            End If

            Dim masterPage As EncabezadoAudap = Me.Master
            ' This query string is rebuilt identically wherever the menu is loaded, so every menu
            ' link keeps the company, user and study context.
            Dim variables As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")

            masterPage.CargarMenu("0404", 8, variables, Request("idEstudio"), Request("idEmpresa"))

            ' The first six characters of "id" pick the test kind: "040406" gives compliance tests
            ' and "040407" gives substantive tests. The breadcrumb path is that prefix plus
            ' "0203". Any other prefix leaves the breadcrumb unset and the title at its markup
            ' value.
            If (Left(Request("id"), 6) = "040406") Then
                masterPage.RutaPagina("0404060203", variables)
                Me.lblTitulo.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "lblHallazgosPruebasCumplimiento"), String))
            ElseIf (Left(Request("id"), 6) = "040407") Then
                masterPage.RutaPagina("0404070203", variables)
                Me.lblTitulo.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "lblHallazgosPruebasSustantivas"), String))
            End If
            ' Order matters here. Cargarsitio binds the dropdown and the first site's grid, and
            ' validarEstados may then update the stage state and reload the menu. The deletion of
            ' findings from sites that no longer exist runs last, so the list shown and the state
            ' update in this request were both computed before it.
            Cargarsitio()
            validarEstados()
            EliminarHallazgosSitiosqueYanoExisten()
        End If
    End Sub
    Sub EliminarHallazgosSitiosqueYanoExisten()
        Dim daohallazgos As New audEjecutarAuditoria.audDaoHallazgos
        ' Only the six-character test-kind prefix is sent, so the cleanup is scoped to compliance
        ' or substantive findings.
        daohallazgos.EliminarHallazgosdeSitiosqueyanoExisten(Left(Request("id"), 6))

    End Sub
    ''' <summary>
    ''' Repeats Cargarsitio's per-site classification on a fresh dataset and also tallies documented
    ''' findings. It then enables the report button and records the stage state through SiteMapDao.
    ''' </summary>
    Sub validarEstados()
        Dim hallazgos As New audEjecutarAuditoria.audDaoHallazgos
        Dim dao As New audEjecutarAuditoria.audDaoEstadosEtapas
        ' The "maximo" column of the first row is read later. This is compared with the page id to
        ' decide whether the stage may advance.
        Dim dsMaximoEstado As DataSet = dao.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        Dim daorecomendaciones As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dsrecomendacionesporHallazgos As DataSet
        Dim dsvalidaciones As DataSet
        Dim daosHallazgosvalidaciones As New audEjecutarAuditoria.audDaoValidacionHallazgo
        Dim DaoSitio As New audEjecutarAuditoria.DaoSitio
        Dim daousuario As New ConfiguracionEmpresa.DaoUsuario
        Dim listaPerfil As DataSet = daousuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Request("idEstudio"))
        Dim dsSitios As DataSet
        ' Rows(0) assumes the user has a profile row for this company and study, and it throws
        ' otherwise. Profile 17 restricts the site query to the current user's id; every other
        ' profile passes an empty string in that argument.
        If listaPerfil.Tables(0).Rows(0)("idPerfil") = 17 Then
            dsSitios = DaoSitio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(Request("idEstudio"), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            dsSitios = DaoSitio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(Request("idEstudio"), Left(Request("id"), 6), "", "")
        End If

        If dsSitios.Tables(0).Rows.Count > 0 Then
            For Each drSitio As DataRow In dsSitios.Tables(0).Rows
                ' Findings are fetched per selected site, using the same prefix scoping as the
                ' rest of the page.
                Dim dsHallazgos As DataSet = hallazgos.ConsultarHallazgosporSitioyAmenaza(CType(drSitio("idSitioSeleccionado"), Integer), Request("idEstudio"), Left(Request("id"), 6), "")
                For Each drHallazgos As DataRow In dsHallazgos.Tables(0).Rows
                    dsrecomendacionesporHallazgos = daorecomendaciones.ConsultarrecomendacionesHallazgos(CType(drHallazgos("idHallazgo"), String), "")
                    dsvalidaciones = daosHallazgosvalidaciones.ConsultarvalidacionHallazgo(drHallazgos("idHallazgo"), "")
                    ' Si existe algun hallazgo que no haya sido documentado o que no tenga recomendaciones o validaciones no se puede ingresar 
                    'si alguno sallaz6go sin respoder sin recomendaciones y si validaciones
                    If drHallazgos("Respondido") = False Or (dsrecomendacionesporHallazgos.Tables(0).Rows.Count = 0) Or (dsvalidaciones.Tables(0).Rows.Count = 0) Then
                        ContadorHallazgossinDocumentar = ContadorHallazgossinDocumentar + 1
                        'si todos estan respodidos aproveamos que ya tiene recomendaciones y si validaciones
                    ElseIf (drHallazgos("Respondido") = True And (dsrecomendacionesporHallazgos.Tables(0).Rows.Count > 0) And (dsvalidaciones.Tables(0).Rows.Count > 0)) Then
                        ContadorHallazgosDocumentados = ContadorHallazgosDocumentados + 1
                    End If
                Next
                ' A site is complete (selHallazgo = True) only when none of its findings is
                ' undocumented. A site with no findings at all also ends up True, because its
                ' counter stays 0.
                If (ContadorHallazgossinDocumentar > 0) Then
                    drSitio("selHallazgo") = False
                ElseIf (ContadorHallazgossinDocumentar = 0) Then
                    drSitio("selHallazgo") = True
                End If
                ' Without this reset, one undocumented finding on an early site would mark every
                ' later site as incomplete.
                ContadorHallazgossinDocumentar = 0
            Next
            If (ContadorHallazgosDocumentados > 0) Then
                btnReporte.Enabled = True
            ElseIf (ContadorHallazgosDocumentados = 0) Then
                btnReporte.Enabled = False
            End If
            ' This counts sites marked complete, using the selHallazgo values just written to the
            ' in-memory rows.
            Dim contadorcuanatastablas As Integer
            For Each drcontador As DataRow In dsSitios.Tables(0).Rows
                If (drcontador("selHallazgo") = True) Then
                    contadorcuanatastablas = contadorcuanatastablas + 1
                End If
            Next
            ' The stage advances only when at least one site is complete and the highest finished
            ' step recorded is below the current page id. For example, with one complete site and
            ' maximo below id, the state is set to "T" with the following step "...0204". When
            ' sites are complete but maximo is not below id, no state is written.
            If ((contadorcuanatastablas > 0) And (dsMaximoEstado.Tables(0).Rows(0)("maximo") < Request("id"))) Then
                Dim obj As SiteMapDao = SiteMapDao.ObtenerInstancia()
                If (Left(Request("id"), 6) = "040406") Then
                    ' Compliance and substantive tests use parallel step codes; only the digit
                    ' after "0404" differs.
                    obj.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060203", "0404060204")
                Else
                    obj.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404070203", "0404070204")
                End If
                ' The menu was already built in Page_Load, and it is rebuilt here so that it
                ' reflects the state just written.
                Dim masterPage As EncabezadoAudap = Me.Master
                Dim variables As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")

                masterPage.CargarMenu("0404", 8, variables, Request("idEstudio"), Request("idEmpresa"))
            ElseIf contadorcuanatastablas = 0 Then
                Dim obj As SiteMapDao = SiteMapDao.ObtenerInstancia()
                If (Left(Request("id"), 6) = "040406") Then
                    obj.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060203", "0404060203")
                Else
                    obj.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404070203", "0404070203")
                End If

                Dim masterPage As EncabezadoAudap = Me.Master
                Dim variables As String = "?idEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio")

                masterPage.CargarMenu("0404", 8, variables, Request("idEstudio"), Request("idEmpresa"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Classifies each site like validarEstados, but uses the result to label the dropdown entries
    ''' rather than to change the stage state. It then shows the first site's findings, or a "no
    ''' findings" message when the study has no sites.
    ''' </summary>
    Private Sub Cargarsitio()
        Dim hallazgos As New audEjecutarAuditoria.audDaoHallazgos
        Dim daorecomendaciones As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim dsrecomendacionesporHallazgos As DataSet
        Dim dsvalidaciones As DataSet
        Dim daosHallazgosvalidaciones As New audEjecutarAuditoria.audDaoValidacionHallazgo
        Dim DaoSitio As New audEjecutarAuditoria.DaoSitio
        Dim daousuario As New ConfiguracionEmpresa.DaoUsuario
        Dim listaPerfil As DataSet = daousuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Request("idEstudio"))
        Dim dsSitios As DataSet
        If listaPerfil.Tables(0).Rows(0)("idPerfil") = 17 Then
            dsSitios = DaoSitio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(Request("idEstudio"), Left(Request("id"), 6), "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            dsSitios = DaoSitio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(Request("idEstudio"), Left(Request("id"), 6), "", "")
        End If
        If dsSitios.Tables(0).Rows.Count > 0 Then
            For Each drSitio As DataRow In dsSitios.Tables(0).Rows
                Dim dsHallazgos As DataSet = hallazgos.ConsultarHallazgosporSitioyAmenaza(CType(drSitio("idSitioSeleccionado"), Integer), Request("idEstudio"), Left(Request("id"), 6), "")
                For Each drHallazgos As DataRow In dsHallazgos.Tables(0).Rows
                    dsrecomendacionesporHallazgos = daorecomendaciones.ConsultarrecomendacionesHallazgos(CType(drHallazgos("idHallazgo"), String), "")
                    dsvalidaciones = daosHallazgosvalidaciones.ConsultarvalidacionHallazgo(drHallazgos("idHallazgo"), "")
                    ' Si existe algun hallazgo que no haya sido documentado o que no tenga recomendaciones o validaciones no se puede ingresar 
                    'si alguno sallaz6go sin respoder sin recomendaciones y si validaciones
                    If drHallazgos("Respondido") = False Or (dsrecomendacionesporHallazgos.Tables(0).Rows.Count = 0) Or (dsvalidaciones.Tables(0).Rows.Count = 0) Then
                        ContadorHallazgossinDocumentar = ContadorHallazgossinDocumentar + 1

                    End If
                Next
                If (ContadorHallazgossinDocumentar > 0) Then
                    drSitio("selHallazgo") = False
                ElseIf (ContadorHallazgossinDocumentar = 0) Then
                    drSitio("selHallazgo") = True
                End If
                ContadorHallazgossinDocumentar = 0
            Next

            Dim contadorcuanatastablas As Integer
            For Each drcontador As DataRow In dsSitios.Tables(0).Rows
                If (drcontador("selHallazgo") = True) Then
                    contadorcuanatastablas = contadorcuanatastablas + 1
                    ' Appends the localized finished or in-study label to the site name. This
                    ' changes only the in-memory DataTable rows that feed the dropdown.
                    drcontador("nombresitio") = drcontador("nombresitio") & " - " & (String.Format(CType(Me.GetGlobalResourceObject("idioma", "lblTerminadoM"), String)))
                Else
                    drcontador("nombresitio") = drcontador("nombresitio") & " - " & (String.Format(CType(Me.GetGlobalResourceObject("idioma", "lblenEstudio"), String)))
                End If

            Next
            ' The dropdown text is the labelled site name and its value is idSitioSeleccionado.
            ' After DataBind the first site is selected, and LlenarDatosHallazgos reads that
            ' selection.
            drpSitioPrueba.DataSource = dsSitios.Tables(0)
            drpSitioPrueba.DataTextField = "nombresitio"
            drpSitioPrueba.DataValueField = "idSitioSeleccionado"
            drpSitioPrueba.DataBind()
            Me.lblNoGeneraNingunHallazgoPruebas.Visible = False
            Me.PanelHallazgos.Visible = True
            LlenarDatosHallazgos()
        Else
            ' With no sites, the findings panel is hidden and the grid is never bound.
            Me.PanelHallazgos.Visible = False
            Me.lblNoGeneraNingunHallazgoPruebas.Text = String.Format(CType(Me.GetGlobalResourceObject("idioma", "NoGeneroHallazgos"), String))
            Me.lblNoGeneraNingunHallazgoPruebas.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the study and company labels from the first TblEstudio row, which must exist. A
    ''' company for which EmpresaEjemplo returns a positive count gets the localized example suffix.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        ''SE CONSULTA EL NOMBRE DEL ESTUDIO 
        Dim negocioEstudio = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim daoempresa As New ConfiguracionEmpresa.DaoEmpresa
        Dim result As DsEstudio = negocioEstudio.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = result.TblEstudio(0).nombreEstudio
        Dim EsEjemplo As Integer = daoempresa.EmpresaEjemplo(Request("idEmpresa"))
        If EsEjemplo > 0 Then
            Me.lblNombreEmpresa.Text = result.TblEstudio(0).nombreEmpresa + "-" + (String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblEjemplo"), String)))
        Else
            Me.lblNombreEmpresa.Text = result.TblEstudio(0).nombreEmpresa
        End If
    End Sub

    ''' <summary>
    ''' Lists the findings of the site currently selected in the dropdown. It runs after the
    ''' dropdown is bound and on every selection change, and CInt throws if the selection is empty.
    ''' An empty result hides the grid and shows the localized "does not exist" message instead.
    ''' </summary>
    Private Sub LlenarDatosHallazgos()
        Dim hallazgos As New audEjecutarAuditoria.audDaoHallazgos
        Dim dsHallazgos As DataSet = hallazgos.ConsultarHallazgosporSitioyAmenaza(CInt(Me.drpSitioPrueba.SelectedValue), Request("idEstudio"), Left(Request("id"), 6), "")
        If dsHallazgos.Tables(0).Rows.Count <= 0 Then
            Me.gvListaHallazgosPruebas.Visible = False
            Me.lblNoHallazgosPruebas.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
            Me.lblNoHallazgosPruebas.Visible = True
        Else
            Me.gvListaHallazgosPruebas.DataSource = dsHallazgos.Tables(0)
            Me.gvListaHallazgosPruebas.DataBind()
            Me.gvListaHallazgosPruebas.Visible = True
            Me.lblNoHallazgosPruebas.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The grid's DataSource is not kept across postbacks, so the current site's findings are
    ''' queried again before the new page index is applied. Rebinding fires RowDataBound again for
    ''' the visible rows.
    ''' </summary>
    Protected Sub gvListaHallazgosPruebas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaHallazgosPruebas.PageIndexChanging
        ''Se obtienen nuevamente los datos.
        Dim hallazgos As New audEjecutarAuditoria.audDaoHallazgos
        Dim dsHallazgos As DataSet = hallazgos.ConsultarHallazgosporSitioyAmenaza(CInt(Me.drpSitioPrueba.SelectedValue), Request("idEstudio"), Left(Request("id"), 6), "")

        'Ahora se pasa el valor de pageindex
        Me.gvListaHallazgosPruebas.PageIndex = e.NewPageIndex

        'Se enlaza el gridview con el DataSource 
        Me.gvListaHallazgosPruebas.DataSource = dsHallazgos.Tables(0)

        Me.gvListaHallazgosPruebas.DataBind()

    End Sub
    ''' <summary>
    ''' Sets each data row's answered label and action text with the same rule used for site
    ''' classification. The row counts as documented only if lblSi reads "True" and the finding has
    ''' recommendations and validations.
    ''' </summary>
    Protected Sub gvListaHallazgosPruebas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaHallazgosPruebas.RowDataBound
        'Para poder saber la fila actual que se está vinculando se utiliza el control GridViewRow expuesto a traves de la propiedad Row 
        'del parametro GridViewRowEventArgs .
        'Solo se consultan las filas de tipo dataRows.

        If e.Row.RowType = DataControlRowType.DataRow Then

            ' Se utiliza el metodo FindControl para obtener el objeto Label por su ID.

            Dim lblsi As Label = e.Row.FindControl("lblSi")
            Dim lblRespondido As Label = e.Row.FindControl("lblRespondido")
            Dim lblResponder As Label = e.Row.FindControl("lblResponder")
            Dim daorecomendaciones As New audEjecutarAuditoria.audDaoRecomendacionesHallazgos
            Dim dsrecomendacionesporHallazgos As DataSet
            Dim dsvalidaciones As DataSet
            Dim daosHallazgosvalidaciones As New audEjecutarAuditoria.audDaoValidacionHallazgo
            ' Cell 0's text is used as the finding id. Each bound row costs two extra queries.
            dsrecomendacionesporHallazgos = daorecomendaciones.ConsultarrecomendacionesHallazgos(CType(e.Row.Cells(0).Text, String), "")
            dsvalidaciones = daosHallazgosvalidaciones.ConsultarvalidacionHallazgo(e.Row.Cells(0).Text, "")

            ' Boolean.TrueString is "True", so lblSi must hold the Respondido value rendered as
            ' text.
            If lblsi.Text = Boolean.TrueString And ((dsrecomendacionesporHallazgos.Tables(0).Rows.Count > 0)) And ((dsvalidaciones.Tables(0).Rows.Count > 0)) Then


                lblRespondido.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblSi"), String))
                ' The action reads "Editar" for documented findings. Its text is later sent to the
                ' documentation page as "texto".
                lblResponder.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblEditar"), String))
            Else
                lblRespondido.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "lblNo"), String))
                lblResponder.Text = String.Format(CType(Me.GetGlobalResourceObject("Idioma", "btnAgregar"), String))
                contador = contador + 1
            End If

        End If
    End Sub
    ''' <summary>
    ''' Handles the "RESPONDER" command by opening the documentation page for the clicked finding.
    ''' Only ExceptionLogicaNegocio is caught; every other exception propagates.
    ''' </summary>
    Protected Sub gvListaHallazgosPruebas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaHallazgosPruebas.RowCommand
        Dim IdEmpresa As Integer = CInt(Request("IdEmpresa"))

        Try
            If (e.CommandName = "RESPONDER") Then
                Dim lbnresponder As LinkButton
                Dim IdAmenaza As String
                lbnresponder = CType(e.CommandSource, LinkButton)
                ' The link button sits in a cell, so its grandparent is the GridViewRow that gives
                ' the row index.
                Dim row As GridViewRow = CType(lbnresponder.Parent.Parent, GridViewRow)
                ' The threat id comes from a label in cell 2, and the localized action text from a
                ' label in cell 3.
                IdAmenaza = CType(Me.gvListaHallazgosPruebas.Rows(row.RowIndex).Cells(2).FindControl("lblIdAmenaza"), Label).Text
                Dim strrespondido As String = CType(Me.gvListaHallazgosPruebas.Rows(row.RowIndex).Cells(3).FindControl("lblResponder"), Label).Text
                ' The CommandArgument carries the finding id. The original "id" and study context
                ' are passed along so the target page can return to this stage.
                Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE5/DocumentarHallazgos.aspx?IdEmpresa=" & IdEmpresa & "&idEstudio=" & Request("idEstudio") & "&texto=" & strrespondido & "&moduloplaneacion=1" & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idAmenaza=" & IdAmenaza & "&idHallazgo=" & e.CommandArgument)

            End If
        Catch ex As ExceptionLogicaNegocio

        End Try

    End Sub
    ''' <summary>
    ''' Only the grid is refreshed. The dropdown labels and the stage state computed on the first
    ''' load stay unchanged.
    ''' </summary>
    Protected Sub drpSitioPrueba_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles drpSitioPrueba.SelectedIndexChanged

        LlenarDatosHallazgos()
    End Sub


    ''' <summary>
    ''' The button is enabled only when validarEstados found at least one documented finding. A
    ''' selected value of "2" opens the detailed report and "3" opens the summary report; any other
    ''' value does nothing.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click

        Dim reporteSelect As String = Me.drpReportes.SelectedValue
        If reporteSelect = CStr(2) Then
            Response.Redirect("~/Reportes/audEtapa6/HallazgosDetalladoPruebasCumplimiento.aspx?idEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
        ElseIf (reporteSelect = CStr(3)) Then
            Response.Redirect("~/Reportes/audEtapa6/HallazgosPruebasCumplimiento.aspx?idEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
        End If

    End Sub


End Class
