Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
''' <summary>
''' Lists the audit findings of a study scenario by scenario and lets the user open a finding to
''' document it or open a report. On first load the page fills the company and study labels, builds
''' the master-page menu, fills the scenario dropdown, then fills the findings grid for the selected
''' scenario; validarEstados then recomputes completion to enable the report button and update
''' navigation states. A finding counts as documented only when Respondido is true and it has at
''' least one recommendation and at least one validation row. The query-string values idEmpresa,
''' idEstudio, idUsuario and id carry the context to the pages this one redirects to.
''' </summary>
Public Class ListarHallazgosdeAuditoria
    Inherits BasePage
    ''' <summary>
    ''' Incremented in RowDataBound for each grid row shown as not documented, so it accumulates
    ''' over every binding in one request.
    ''' </summary>
    Dim contador As Integer = 0
    ''' <summary>
    ''' Scratch counter shared by LlenarDatosEscenarios and validarEstados; each resets it to zero
    ''' after every scenario, so it only ever reflects the scenario being examined.
    ''' </summary>
    Private ContadorHallazgossinDocumentar As Integer = 0
    ''' <summary>
    ''' Never reset, so after validarEstados it holds the documented findings across all scenarios
    ''' of the study; it drives btnReporte.Enabled.
    ''' </summary>
    Private ContadorHallazgosDocumentados As Integer = 0

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All loading runs once; postbacks rely on view state, and the grid is re-queried only by
        ' the paging and dropdown handlers.
        If Not Page.IsPostBack Then

            Dim DAoTipoAuditoria As New audDaoTipoAuditoria
            Dim DsTipoAuditoria As DataSet
            DsTipoAuditoria = DAoTipoAuditoria.ConsultarTipoAuditoriaPorid(0)
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                ' The company id is HTML-encoded before display; study and company names are
                ' loaded only when both ids are present.
                lblIdEmpresa.Text = Server.HtmlEncode(Request.Item("IdEmpresa"))
                If Not IsNothing(Request.Item("IdEstudio")) Then
                    Me.obtenerNombreEmpresaAndEstudio(Request.Item("IdEstudio"))
                End If
            End If
            Dim menu As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            ' Query string shared by the menu links so navigation keeps the company, user and
            ' study context.
            Dim queryString As String = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")

            menu.CargarMenu("0404", 8, queryString, Request.Item("idEstudio"), Request.Item("idEmpresa"))
            menu.RutaPagina("04040503", queryString)
            ' Order matters: the dropdown must be bound before validarEstados runs so the page is
            ' complete before navigation states are recalculated.
            Me.LlenarDatosEscenarios(Request.Item("idEstudio"))
            validarEstados()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes per-scenario completion over every scenario of the study (not only those with
    ''' findings), enables the report button when any finding is documented, and moves the study's
    ''' navigation state forward or back accordingly.
    ''' </summary>
    Public Sub validarEstados()
        Dim DaoHallazgos As New audDaoHallazgos
        Dim datos As audDaoEstadosEtapas = New audDaoEstadosEtapas
        ' Holds the highest finished step in column maximo of the first row; it is compared with
        ' the page id below.
        Dim dt As DataSet = datos.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))

        Dim serviciosEstudio As ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim dsEscenarios As DsEstudioEscenario = serviciosEstudio.ConsultarEscenariosPorIdEstudioParaEstablecerRelacionConObjetivos(Request("idEstudio"))
        Dim DaoRelacionesHallazgos As New audDaoRecomendacionesHallazgos
        'Recorremos los escenarios
        Dim datosValidacion As New audDaoValidacionHallazgo
        For Each escenario As DsEstudioEscenario.TblEstudioEscenarioRow In dsEscenarios.TblEstudioEscenario.Rows
            ' Findings are filtered by the first six characters of the page id; for example an id
            ' of 04040503 filters by 040405.
            Dim dtHallazgos As DataSet = DaoHallazgos.ConsultarHallazgos(Left(Request.Item("id"), 6), Request("idEstudio"), escenario.idEscenario)
            'Recorremos los hallazgos
            For Each hallazgo As DataRow In dtHallazgos.Tables(0).Rows
                Dim relaciono As DataSet = DaoRelacionesHallazgos.ConsultarrecomendacionesHallazgos(hallazgo("idHallazgo"), "")
                Dim dsvalidacion As DataSet = datosValidacion.ConsultarvalidacionHallazgo(hallazgo("idHallazgo"), "")
                'validamos si el hallazgo tiene relación con algún control 
                'relación en el plan de acción
                If hallazgo("Respondido") = False Or relaciono.Tables(0).Rows.Count = 0 Or dsvalidacion.Tables(0).Rows.Count = 0 Then
                    ' VB Or does not short-circuit, and both datasets are queried before the test
                    ' anyway, so a finding missing any one of the three conditions is counted as
                    ' undocumented.
                    ContadorHallazgossinDocumentar += 1
                ElseIf hallazgo("Respondido") = True And relaciono.Tables(0).Rows.Count > 0 And dsvalidacion.Tables(0).Rows.Count > 0 Then
                    ContadorHallazgosDocumentados += 1
                End If
            Next
            ' A scenario is marked complete (seleccionado True) only when none of its findings is
            ' undocumented; a scenario with no findings therefore counts as complete.
            If ContadorHallazgossinDocumentar > 0 Then
                escenario.seleccionado = False
            Else
                escenario.seleccionado = True
            End If
            ContadorHallazgossinDocumentar = 0
        Next

        If ContadorHallazgosDocumentados > 0 Then
            btnReporte.Enabled = True
        ElseIf ContadorHallazgosDocumentados = 0 Then
            btnReporte.Enabled = False
        End If
        ' Counts scenarios left incomplete after the loop above.
        Dim cont As Integer = 0
        For Each ds2 As DsEstudioEscenario.TblEstudioEscenarioRow In dsEscenarios.TblEstudioEscenario.Rows
            If ds2.seleccionado = False Then
                cont = cont + 1
            End If
        Next
        ' Once the label holds 2 from an earlier run, the study is treated as having incomplete
        ' scenarios regardless of the fresh count.
        If lblescenariosnoTerminados.Text = "2" Then
            cont = 2
        End If
        ' The forward update runs only when every scenario is complete and the stored maximum step
        ' is below the page id; if all are complete but the maximum is not lower, no state
        ' changes.
        If cont = 0 And dt.Tables(0).Rows(0)("maximo") < Request("id") Then
            Dim sitemap As SiteMapDao
            sitemap = SiteMapDao.ObtenerInstancia()
            sitemap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040501", "0404050401")
            Dim menu As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            Dim queryString As String = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
            ' The menu is rebuilt after the state update so its links reflect the new states.
            menu.CargarMenu("0404", 8, queryString, Request.Item("idEstudio"), Request.Item("idEmpresa"))
        ElseIf cont > 0 Then
            Dim sitemap As SiteMapDao
            sitemap = SiteMapDao.ObtenerInstancia()
            ' With incomplete scenarios the state update targets this page's own step code, then
            ' the marker label is set to 2.
            sitemap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040501", "04040503")
            Dim menu As EncabezadoAudap = DirectCast(Master, EncabezadoAudap)
            Dim queryString As String = "?idEmpresa=" & Request.Item("idEmpresa") & "&idUsuario=" & Request.Item("idUsuario") & "&idEstudio=" & Request.Item("idEstudio")
            menu.CargarMenu("0404", 8, queryString, Request.Item("idEstudio"), Request.Item("idEmpresa"))
            lblescenariosnoTerminados.Text = "2"
        End If
    End Sub
    ''' <summary>
    ''' Fills the scenario dropdown with only the scenarios that have findings; the study id is read
    ''' from the request, and each item's text gets a completion suffix.
    ''' </summary>
    Private Sub LlenarDatosEscenarios(ByVal idEstudio As Integer)
        Dim DaoHallazgos As New audDaoHallazgos
        Dim DaoEstudioEscenario As New DaoEstudioEscenario
        Dim dsEscenarios As DsEstudioEscenario = DaoEstudioEscenario.ConsultarEscenariosPorIdEstudioquetienenHallazgos(Request("idEstudio"))

        'Recorremos los escenarios
        Dim DaoRelacionesHallazgos As New audDaoRecomendacionesHallazgos
        Dim datosValidacion As New audDaoValidacionHallazgo
        ' Same documented-finding test as validarEstados, used here only to mark each scenario
        ' complete or in progress.
        For Each escenario As DsEstudioEscenario.TblEstudioEscenarioRow In dsEscenarios.TblEstudioEscenario.Rows
            Dim dtHallazgos As DataSet = DaoHallazgos.ConsultarHallazgos(Left(Request.Item("id"), 6), Request("idEstudio"), escenario.idEscenario)
            'Recorremos los hallazgos
            For Each hallazgo As DataRow In dtHallazgos.Tables(0).Rows
                Dim relaciono As DataSet = DaoRelacionesHallazgos.ConsultarrecomendacionesHallazgos(hallazgo("idHallazgo"), "")
                Dim dsvalidacion As DataSet = datosValidacion.ConsultarvalidacionHallazgo(hallazgo("idHallazgo"), "")
                'validamos si el hallazgo tiene relación con algún control
                If hallazgo("Respondido") = False Or relaciono.Tables(0).Rows.Count = 0 Or dsvalidacion.Tables(0).Rows.Count = 0 Then
                    ContadorHallazgossinDocumentar += 1
                End If
            Next
            If ContadorHallazgossinDocumentar > 0 Then
                escenario.seleccionado = False
            Else
                escenario.seleccionado = True
            End If
            ContadorHallazgossinDocumentar = 0
        Next

        Dim valor As Integer = 0
        For Each ds As DsEstudioEscenario.TblEstudioEscenarioRow In dsEscenarios.TblEstudioEscenario.Rows
            If ds.seleccionado Then
                valor += 1
                ' Rewrites the in-memory description as id, description and status text; for
                ' example scenario 3 with one undocumented finding shows as 3 - description -
                ' followed by the lblenEstudio resource text.
                ds.descripcionEscenario = ds.idEscenario & " - " & ds.descripcionEscenario & " - " & String.Format(GetGlobalResourceObject("idioma", "lblTerminadoM"))
            Else
                ds.descripcionEscenario = ds.idEscenario & " - " & ds.descripcionEscenario & " - " & String.Format(GetGlobalResourceObject("idioma", "lblenEstudio"))
            End If
        Next
        drpEscenarios.DataSource = dsEscenarios
        drpEscenarios.DataTextField = dsEscenarios.TblEstudioEscenario.descripcionEscenarioColumn.ColumnName
        ' The item value is the scenario id, which LlenarDatosHallazgos reads back through
        ' SelectedValue.
        drpEscenarios.DataValueField = dsEscenarios.TblEstudioEscenario.idEscenarioColumn.ColumnName
        drpEscenarios.DataBind()
        ' Called after DataBind so the grid shows the findings of the dropdown's first selected
        ' scenario.
        LlenarDatosHallazgos()
    End Sub
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicioEstudio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim datosEmpresa As DaoEmpresa = New DaoEmpresa
        Dim dsDatosEstudios As DsEstudio
        ' Assumes CargarEstudio returns at least one row; both names come from its first row.
        dsDatosEstudios = servicioEstudio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsDatosEstudios.TblEstudio(0).nombreEstudio
        ' A positive result marks a sample company, whose name gets a dash and the lblEjemplo
        ' resource text appended.
        Dim valor As Integer = datosEmpresa.EmpresaEjemplo(Request("idEmpresa"))
        If valor > 0 Then
            lblNombreEmpresa.Text = dsDatosEstudios.TblEstudio(0).nombreEmpresa + "-" + String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = dsDatosEstudios.TblEstudio(0).nombreEmpresa
        End If
    End Sub
    ''' <summary>
    ''' Binds the grid to the findings of the scenario selected in the dropdown, or hides it and
    ''' shows the lblNoExiste message when there are none.
    ''' </summary>
    Private Sub LlenarDatosHallazgos()
        Dim dsHallazgo As DataSet
        Dim DaoHallazgos As New audDaoHallazgos
        dsHallazgo = DaoHallazgos.ConsultarHallazgos(Left(Request.Item("id"), 6), Request("idEstudio"), drpEscenarios.SelectedValue)
        If dsHallazgo.Tables(0).Rows.Count <= 0 Then
            gvListaHallazgosControlInterno.Visible = False
            lblNoHallazgosControlInterno.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))
            lblNoHallazgosControlInterno.Visible = True
        Else
            gvListaHallazgosControlInterno.DataSource = dsHallazgo.Tables(0)
            gvListaHallazgosControlInterno.DataBind()
            gvListaHallazgosControlInterno.Visible = True
            lblNoHallazgosControlInterno.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The grid keeps no data source between requests, so the findings are queried again and
    ''' rebound with the new page index.
    ''' </summary>
    Protected Sub gvListaHallazgosControlInterno_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaHallazgosControlInterno.PageIndexChanging
        Dim dsHallazgo As DataSet
        Dim DaoHallazgos As New audDaoHallazgos
        dsHallazgo = DaoHallazgos.ConsultarHallazgos(Left(Request.Item("id"), 6), Request("idEstudio"), drpEscenarios.SelectedValue)
        gvListaHallazgosControlInterno.PageIndex = e.NewPageIndex
        gvListaHallazgosControlInterno.DataSource = dsHallazgo.Tables(0)
        gvListaHallazgosControlInterno.DataBind()
    End Sub

    ''' <summary>
    ''' For each data row, repeats the documented test using the hidden lblSi text and the finding
    ''' id in the first cell, and sets the row's answered label and action text to Yes and Edit or
    ''' No and Add.
    ''' </summary>
    Protected Sub gvListaHallazgosControlInterno_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaHallazgosControlInterno.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim dsrelaciono, dsvalidacion As DataSet
            Dim lblSi As Label = CType(e.Row.FindControl("lblSi"), Label)
            Dim lblrespondido As Label = CType(e.Row.FindControl("lblRespondido"), Label)
            Dim lblResponder As Label = CType(e.Row.FindControl("lblResponder"), Label)
            Dim DaoRelacionesHallazgos As New audDaoRecomendacionesHallazgos
            Dim datosValidacion As New audDaoValidacionHallazgo
            dsrelaciono = DaoRelacionesHallazgos.ConsultarrecomendacionesHallazgos(e.Row.Cells(0).Text, "")
            dsvalidacion = datosValidacion.ConsultarvalidacionHallazgo(e.Row.Cells(0).Text, "")
            ' lblSi must hold exactly Boolean.TrueString (True) for the finding to count as
            ' answered.
            If lblSi.Text = Boolean.TrueString And dsrelaciono.Tables(0).Rows.Count > 0 And dsvalidacion.Tables(0).Rows.Count > 0 Then
                lblrespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
                lblResponder.Text = String.Format(GetGlobalResourceObject("Idioma", "lblEditar"))
            Else
                lblrespondido.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
                lblResponder.Text = String.Format(GetGlobalResourceObject("Idioma", "btnAgregar"))
                contador += 1
            End If
        End If

    End Sub
    Protected Sub gvListaHallazgosControlInterno_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaHallazgosControlInterno.RowCommand
        Dim IdEmpresa As Integer = Request.Item("IdEmpresa")
        Try
            If e.CommandName = "RESPONDER" Then
                Dim link As LinkButton = CType(e.CommandSource, LinkButton)
                ' The link sits inside a cell inside the row, so its grandparent is the
                ' GridViewRow.
                Dim row As GridViewRow = link.Parent.Parent
                Dim lblResponder As String
                Dim lblIDAmenaza As String
                lblIDAmenaza = CType(gvListaHallazgosControlInterno.Rows(row.RowIndex).Cells(2).FindControl("lblIdAmenaza"), Label).Text
                ' The action text read here (Edit or Add) is passed as texto so the documentation
                ' page knows which mode was chosen.
                lblResponder = CType(gvListaHallazgosControlInterno.Rows(row.RowIndex).Cells(3).FindControl("lblResponder"), Label).Text
                ' The finding id comes from the command argument, the threat id from the row; a
                ' business exception raised here is caught and the user stays on this page.
                Response.Redirect("DocumentarHallazgos.aspx" _
                        & "?IdEmpresa=" & IdEmpresa _
                        & "&idEstudio=" & Request.Item("idEstudio") _
                        & "&texto=" & lblResponder _
                        & "&idUsuario=" & Request.Item("idUsuario") _
                        & "&id=" & Request.Item("id") _
                         & "&idAmenaza=" & lblIDAmenaza _
                       & "&idHallazgo=" & e.CommandArgument)
            End If

        Catch ex As ExceptionLogicaNegocio


        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid for the newly chosen scenario; the scenario list itself is not reloaded.
    ''' </summary>
    Protected Sub drpEscenarios_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpEscenarios.SelectedIndexChanged
        LlenarDatosHallazgos()
    End Sub

    ''' <summary>
    ''' Opens the report chosen in drpReportes, passing the same context; the button is enabled only
    ''' when validarEstados found documented findings.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Dim reporte As String = drpReportes.SelectedValue

        ' Value 2 opens the findings report and 3 the recommendations report; any other value does
        ' nothing.
        If reporte = "2" Then
            Response.Redirect("~/Reportes/audEtapa5/Hallazgos.aspx?idEmpresa=" & Request.Item("idEmpresa") _
             & "&idEstudio=" & Request.Item("idEstudio") _
             & "&idUsuario=" & Request.Item("idUsuario") _
             & "&id=" & Request.Item("id"))
        ElseIf reporte = "3" Then
            Response.Redirect("~/Reportes/audEtapa5/recomendacionesHallazgos.aspx?idEmpresa=" & Request.Item("idEmpresa") _
            & "&idEstudio=" & Request.Item("idEstudio") _
            & "&idUsuario=" & Request.Item("idUsuario") _
            & "&id=" & Request.Item("id"))
        End If
    End Sub
End Class
