Imports System.Data.SqlClient
Imports System.Resources
Imports System.Web.HttpContext
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.LocalizadorServicios
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos


''' <summary>
''' Lists audit findings grouped by site for the follow-up stage picked by the "id" query value. On
''' the first request, Page_Load sets the title and writes the stage code into lblEtapa. Cargarsitio
''' then fills the site drop-down, tags each site as finished or in study, and stores the number of
''' unfinished sites in lblTerminado. LlenarDatosHallazgos binds the findings grid for the selected
''' site. On every request, validarEstados reads lblEtapa and lblTerminado to switch menu options,
''' so it depends on those labels keeping their first-load values across postbacks. The grid
''' handlers work out each row's answered state and redirect with the company, study, user and
''' option ids carried along.
''' </summary>
Public Class ListarHallazgosdeAuditoriaporSitio
    Inherits BasePage
    ''' <summary>
    ''' Counts grid rows bound as not answered in RowDataBound during the current request; it starts
    ''' at zero with each page instance.
    ''' </summary>
    Private contador As Integer = 0
    ''' <summary>
    ''' Running count of unanswered findings for the site being processed in Cargarsitio; reset
    ''' after each site so counts never carry over between sites.
    ''' </summary>
    Private ContadorHallazgossinDocumentar As Integer = 0

    ''' <summary>
    ''' Setup runs only on the first request; validarEstados at the end runs on postbacks as well.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then

            Dim obj_DaoTipoAuditoria As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoTipoAuditoria
            Dim ds_Tipo As DataSet = obj_DaoTipoAuditoria.ConsultarTipoAuditoriaPorid(0)


            ' Names are loaded only when both IdEmpresa and IdEstudio are present; IdEstudio is
            ' converted to Integer when passed to obtenerNombreEmpresaAndEstudio.
            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
                If Not IsNothing(Request("IdEstudio")) Then
                    obtenerNombreEmpresaAndEstudio(Request("IdEstudio"))
                End If
            End If

            Dim obj_master As EncabezadoAudap = Me.Master
            ' Query string that keeps company, user and study context in the menu and breadcrumb
            ' links.
            Dim parametros As String = "?idEmpresa=" & Request("idEmpresa") &
                                                        "&idUsuario=" & Request("idUsuario") &
                                                        "&idEstudio=" & Request("idEstudio")

            obj_master.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("idEmpresa"))
            Dim Opcion = Request("id")

            ' Only these two option ids are handled; any other id leaves the title and lblEtapa
            ' unset, and validarEstados then matches no stage and changes no menu option.
            Select Case Opcion
                Case "0404080201"
                    obj_master.RutaPagina("0404080201", parametros)
                    lblTitulo.Text = String.Format(Me.GetGlobalResourceObject("idioma", "PlaneacionSeguimientopruebasCumplimiento"))

                    ' The stage code is kept in a label so that later postbacks (validarEstados,
                    ' grid paging) can read it without mapping the query value again.
                    lblEtapa.Text = "040406"

                Case "0404080301"
                    obj_master.RutaPagina("0404080301", parametros)
                    lblTitulo.Text = String.Format(Me.GetGlobalResourceObject("idioma", "PlaneacionSeguimientopruebasSustantivas"))
                    lblEtapa.Text = "040407"

            End Select

            ' Cargarsitio also sets lblTerminado, which validarEstados reads right after this.
            Cargarsitio()

        End If
        validarEstados()


    End Sub
    ''' <summary>
    ''' When lblTerminado is not "0" (some site still unfinished), the stage's own option is
    ''' activated and the following option is deactivated. When it is "0", the own option is
    ''' activated with the following option's id as the last argument. If Cargarsitio found no
    ''' sites, lblTerminado is left untouched, so the branch taken depends on its earlier value.
    ''' </summary>
    Public Sub validarEstados()
        'validar estado
        Dim db As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        db = Com.Alvozo.Core.Seguridad.Dao.SiteMapDao.ObtenerInstancia()
        If lblTerminado.Text <> "0" Then

            If lblEtapa.Text = "040406" Then
                db.ActivarOpcionMenu("0404080201", Request("idEstudio"), True, "0404080201")
                db.ActivarOpcionMenu("0404080202", Request("idEstudio"), False, "0404080202")
            ElseIf lblEtapa.Text = "040407" Then
                db.ActivarOpcionMenu("0404080301", Request("idEstudio"), True, "0404080301")
                db.ActivarOpcionMenu("0404080302", Request("idEstudio"), False, "0404080302")

            End If
        ElseIf lblTerminado.Text = "0" Then
            If lblEtapa.Text = "040406" Then
                db.ActivarOpcionMenu("0404080201", Request("idEstudio"), True, "0404080202")
            ElseIf lblEtapa.Text = "040407" Then
                db.ActivarOpcionMenu("0404080301", Request("idEstudio"), True, "0404080302")

            End If
        End If
        Dim obj_master As EncabezadoAudap = Me.Master
        Dim parametros As String = "?idEmpresa=" & Request("idEmpresa") &
                                                       "&idUsuario=" & Request("idUsuario") &
                                                       "&idEstudio=" & Request("idEstudio")

        ' The menu is reloaded after the activation changes so the rendered menu shows them; on a
        ' first load this is the second CargarMenu call.
        obj_master.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("idEmpresa"))
    End Sub


    Private Sub Cargarsitio()

        Dim obj_DaoHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim objDaoRecomendacionesHallazgo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim obj_DaoValidacionHallazgo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoValidacionHallazgo
        Dim ContadorSitiosConHallazgosTerminados As Integer = 0
        Dim objDaoSitio As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.DaoSitio


        Dim DaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' Profile of the session user for this company and study; the first row's idPerfil picks
        ' the site query variant below, so at least one row is expected.
        Dim dsPerfilUsuario As DataSet = DaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), Request("idEstudio"))
        'Se cargan los sitios, en el caso que este vacia la lista, no se trabaja el reporte

        Dim etapa As String = ""
        ' Maps the option id to a stage code; unlike Page_Load, 0404080101 is also mapped here,
        ' and any other id leaves the stage empty.
        If Request("id") = "0404080101" Then
            etapa = "040405"
        ElseIf Request("id") = "0404080201" Then
            etapa = "040406"
        ElseIf Request("id") = "0404080301" Then
            etapa = "040407"
        End If
        Dim dtsSitios As DataSet
        ' With profile 17 the session user's id is passed to the site query; for every other
        ' profile an empty string is passed in its place.
        If dsPerfilUsuario.Tables(0).Rows(0)("idPerfil") = 17 Then
            dtsSitios = objDaoSitio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(Request("idEstudio"), etapa, "", CStr(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario))
        Else
            dtsSitios = objDaoSitio.ConsultarSitioSeleccionadosCheckListconHallazgosEnEstadoTerminado(Request("idEstudio"), etapa, "", "")
        End If

        If dtsSitios.Tables(0).Rows.Count > 0 Then

            ' First pass: selHallazgo becomes True only when none of the site's findings has
            ' Respondido False. For example, three findings with one unanswered give a count of 1,
            ' so selHallazgo is False. This writes into the returned table, which must therefore
            ' have a selHallazgo column.
            For Each fila As DataRow In dtsSitios.Tables(0).Rows
                Dim _dtsHa As DataSet = obj_DaoHallazgos.ConsultarHallazgosyEstadoPlaneacionSeguimiento(etapa, Request("idEstudio"), "", fila("idSitioSeleccionado"))

                For Each fila5 As DataRow In _dtsHa.Tables(0).Rows
                    If fila5("Respondido") = False Then
                        ContadorHallazgossinDocumentar = ContadorHallazgossinDocumentar + 1
                    End If
                Next

                If ContadorHallazgossinDocumentar > 0 Then
                    fila("selHallazgo") = False
                ElseIf ContadorHallazgossinDocumentar = 0 Then
                    fila("selHallazgo") = True
                End If
                ContadorHallazgossinDocumentar = 0
            Next
            Dim ContadorTerminado = 0
            Dim ContadorNoTerminado = 0

            ' Second pass appends the localized finished or in-study suffix to each site name and
            ' tallies both states. For example, four sites with one unfinished store "1" in
            ' lblTerminado.
            For Each _fila As DataRow In dtsSitios.Tables(0).Rows
                If _fila("selHallazgo") = True Then
                    ContadorTerminado = ContadorTerminado + 1
                    _fila("nombresitio") = _fila("nombresitio") & " - " & String.Format(Me.GetGlobalResourceObject("idioma", "lblTerminadoM"))
                Else
                    ContadorNoTerminado = ContadorNoTerminado + 1
                    _fila("nombresitio") = _fila("nombresitio") & " - " & String.Format(Me.GetGlobalResourceObject("idioma", "lblenEstudio"))
                End If
            Next

            lblTerminado.Text = ContadorNoTerminado
            ' The text is the site name with its suffix and the value is idSitioSeleccionado,
            ' which later queries and redirects read through SelectedValue.
            drpSitioPrueba.DataSource = dtsSitios.Tables(0)
            drpSitioPrueba.DataTextField = "nombresitio"
            drpSitioPrueba.DataValueField = "idSitioSeleccionado"

            drpSitioPrueba.DataBind()
            lblNoGeneraNingunHallazgoPruebas.Visible = False
            PanelHallazgos.Visible = True
            ' Must run after DataBind, because it queries using the drop-down's SelectedValue,
            ' which is the first site right after binding.
            LlenarDatosHallazgos()
        Else
            ' No sites: the findings panel is hidden and only the localized message is shown.
            PanelHallazgos.Visible = False
            lblNoGeneraNingunHallazgoPruebas.Text = String.Format(Me.GetGlobalResourceObject("idioma", "NoGeneroHallazgos"))
            lblNoGeneraNingunHallazgoPruebas.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Fills the study and company labels from the first row of the loaded study. When
    ''' EmpresaEjemplo returns a positive id for the request's company, a localized suffix is
    ''' appended to the company name.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim obj_servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim obj_DaoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim idEmpresaAuxiliar As Integer
        Dim objDsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio
        objDsEstudio = obj_servicio.CargarEstudio(idEstudio)

        lblNombreEstudio.Text = objDsEstudio.TblEstudio(0).nombreEstudio
        idEmpresaAuxiliar = obj_DaoEmpresa.EmpresaEjemplo(Request("idEmpresa"))

        If idEmpresaAuxiliar > 0 Then
            lblNombreEmpresa.Text = objDsEstudio.TblEstudio(0).nombreEmpresa & "-" & String.Format(Me.GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = objDsEstudio.TblEstudio(0).nombreEmpresa

        End If

    End Sub

    ''' <summary>
    ''' Rebinds the grid for the selected site. The stage is mapped again from the query value, and
    ''' only the two follow-up option ids produce a non-empty stage here.
    ''' </summary>
    Private Sub LlenarDatosHallazgos()
        Dim objDaoHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim dtsHallazgos As DataSet
        Dim etapa As String = ""
        If Request("id") = "0404080201" Then
            etapa = "040406"
        ElseIf Request("id") = "0404080301" Then
            etapa = "040407"
        End If

        dtsHallazgos = objDaoHallazgos.ConsultarHallazgosyEstadoPlaneacionSeguimiento(etapa, Request("idEstudio"), "", drpSitioPrueba.SelectedValue)

        ' An empty result hides the grid and shows the localized not-exists message in its place.
        If dtsHallazgos.Tables(0).Rows.Count <= 0 Then
            gvListaHallazgosPruebas.Visible = False
            lblNoHallazgosPruebas.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoHallazgosPruebas.Visible = True
        Else
            gvListaHallazgosPruebas.DataSource = dtsHallazgos.Tables(0)
            gvListaHallazgosPruebas.DataBind()
            gvListaHallazgosPruebas.Visible = True
            lblNoHallazgosPruebas.Visible = False
        End If


    End Sub


    ''' <summary>
    ''' The grid keeps no data source between requests, so paging queries again with the stage
    ''' stored in lblEtapa and the selected site. PageIndex is set before DataBind so the new page
    ''' is the one rendered.
    ''' </summary>
    Protected Sub gvListaHallazgosPruebas_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaHallazgosPruebas.PageIndexChanging
        Dim objDaohallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim dtsHallazgos As DataSet
        dtsHallazgos = objDaohallazgos.ConsultarHallazgosyEstadoPlaneacionSeguimiento(lblEtapa.Text, Request("idEstudio"), "", drpSitioPrueba.SelectedValue)

        gvListaHallazgosPruebas.PageIndex = e.NewPageIndex
        gvListaHallazgosPruebas.DataSource = dtsHallazgos.Tables(0)
        gvListaHallazgosPruebas.DataBind()
    End Sub

    ''' <summary>
    ''' Cell 0 holds the finding id used for both lookups. A row shows as answered (Yes/Edit) only
    ''' when lblSi reads "True" and at least one recommendation and one validation exist. Otherwise
    ''' it shows No/Plan and increments contador. Because And is used, both queries run for every
    ''' data row.
    ''' </summary>
    Protected Sub gvListaHallazgosPruebas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaHallazgosPruebas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim lblSi As Label = e.Row.FindControl("lblSi")
            Dim lblRespondido As Label = e.Row.FindControl("lblRespondido")
            Dim lblResponder As Label = e.Row.FindControl("lblResponder")
            Dim objDaoRecomendacionesHallazgo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
            Dim obj_DaoValidacionHallazgo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoValidacionHallazgo

            Dim dtsRecomendacionx As DataSet = objDaoRecomendacionesHallazgo.ConsultarrecomendacionesHallazgos(e.Row.Cells(0).Text, "")
            Dim dtsValidacion As DataSet = obj_DaoValidacionHallazgo.ConsultarvalidacionHallazgo(e.Row.Cells(0).Text, "")


            If lblSi.Text = "True" And dtsRecomendacionx.Tables(0).Rows.Count > 0 And dtsValidacion.Tables(0).Rows.Count > 0 Then
                lblRespondido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSi"))
                lblResponder.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblEditar"))
            Else
                lblRespondido.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))
                lblResponder.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "Planear"))
                contador = contador + 1

            End If

        End If
    End Sub

    ''' <summary>
    ''' IdEmpresa is converted to Integer before the Try, so a conversion failure there is not
    ''' covered by the Catch.
    ''' </summary>
    Protected Sub gvListaHallazgosPruebas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaHallazgosPruebas.RowCommand
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Try
            If e.CommandName = "RESPONDER" Then
                Dim row_Fila As GridViewRow
                ' The LinkButton's parent is the cell and the cell's parent is the row, which
                ' gives the index used to read the labels.
                row_Fila = CType(DirectCast(e.CommandSource, LinkButton).Parent.Parent, GridViewRow)
                Dim cod_Amenaza As String = DirectCast(gvListaHallazgosPruebas.Rows(row_Fila.RowIndex).Cells(2).FindControl("lblIdAmenaza"), Label).Text
                Dim txt_TextoR As String = DirectCast(gvListaHallazgosPruebas.Rows(row_Fila.RowIndex).Cells(3).FindControl("lblResponder"), Label).Text

                ' Redirects to the planning page with the request context, the button's label
                ' text, the selected site and the finding id taken from CommandArgument.
                Response.Redirect("PlanSeguimienotHallazgosyRecomendacionesControInterno.aspx?IdEmpresa=" & idEmpresa & _
                                  "&idEstudio=" & Request("idEstudio") & _
                                  "&texto=" & txt_TextoR & _
                                  "&idUsuario=" & Request("idUsuario") & _
                                  "&id=" & Request("id") & _
                                    "&idSitioSeleccionado=" & drpSitioPrueba.SelectedValue & _
                                  "&idHallazgo=" & e.CommandArgument)
            End If
        Catch ex As ExceptionLogicaNegocio

        End Try
    End Sub

    ''' <summary>
    ''' Changing site only rebinds the grid; the site list and lblTerminado are not recalculated.
    ''' </summary>
    Protected Sub drpSitioPrueba_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpSitioPrueba.SelectedIndexChanged

        LlenarDatosHallazgos()
    End Sub

    ''' <summary>
    ''' Report values 2 to 6 each redirect to a report page with the same four query values; any
    ''' other selection does nothing.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim Reporte As String
        Reporte = drpReportes.SelectedValue
        If Reporte = CStr(2) Then

            Response.Redirect("~/Reportes/audEtapa8/ResponsablesdeImplantar.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf Reporte = CStr(3) Then
            Response.Redirect("~/Reportes/audEtapa8/ResponsablesdeImplantarVenceTreintadias.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf Reporte = CStr(4) Then
            Response.Redirect("~/Reportes/audEtapa8/AuditorAsignadoVenceTreintadias.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf Reporte = CStr(5) Then
            Response.Redirect("~/Reportes/audEtapa8/CargosResponsablesdeImplantarVenceTreintadias.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf Reporte = CStr(6) Then
            Response.Redirect("~/Reportes/audEtapa8/PlanMejoramiento.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        End If

    End Sub
End Class
