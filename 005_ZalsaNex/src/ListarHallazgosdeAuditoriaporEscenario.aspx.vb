Imports System.Web.UI.WebControls
Imports Com.Alvozo.Comunes.constantsAudispro
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocioImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.Comunes.Log
Imports Com.Alvozo.LogicaNegocioImpl.audEjecutarAuditoria

''' <summary>
''' Lists the audit findings of one study, grouped by scenario, and sends the user on to plan or
''' edit a finding or to open a report. On first load, Page_Load shows the company and study names,
''' builds the menu and calls LlenarDatosEscenarios. That method labels each scenario as finished or
''' in study, fills the scenario drop-down and binds the findings grid for the selected scenario. It
''' then stores the number of unfinished scenarios in lblTerminado, which validarEstados reads next
''' to switch menu options, so the two calls must stay in that order. Later postbacks (scenario
''' change, grid paging) query the findings again for the scenario chosen in the drop-down.
''' </summary>
Public Class ListarHallazgosdeAuditoriaporEscenario
    Inherits BasePage
    ''' <summary>
    ''' Counts rows bound as not answered in gvListaHallazgosControlInterno_RowDataBound; being a
    ''' page field, it starts again at 0 on every request.
    ''' </summary>
    Dim contador As Integer = 0
    ''' <summary>
    ''' Scratch count of unanswered findings for the scenario being checked in
    ''' LlenarDatosEscenarios; reset to 0 after each scenario.
    ''' </summary>
    Dim ContadorHallazgossinDocumentar As Integer = 0


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim audDaoTipoAuditoria As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoTipoAuditoria
            Dim Ds As DataSet = audDaoTipoAuditoria.ConsultarTipoAuditoriaPorid(0) 'consultar la informacion en la tabla Tipo Auditoria Por codigo
            If Not IsNothing(Request("IdEmpresa")) Then
                ' The company id shown on the page is HTML-encoded; the raw request values are
                ' still used in the query strings below.
                Me.lblIdEmpresa.Text = Server.HtmlEncode(Request("IdEmpresa"))
                If Not IsNothing(Request("IdEstudio")) Then
                    ' Names are loaded only when both IdEmpresa and IdEstudio are present; CInt
                    ' throws if IdEstudio is not numeric.
                    obtenerNombreEmpresaAndEstudio(CInt(Request("IdEstudio")))
                End If
            End If
            'cargar menu
            Dim unMaster As EncabezadoAudap = Me.Master
            Dim QueryString = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            ' The same query string is reused for the breadcrumb path on the next line and again
            ' in validarEstados.
            unMaster.CargarMenu("0404", 8, QueryString, Request("idEstudio"), Request("idEmpresa")) 'cargar menu 
            unMaster.RutaPagina(Request("id"), QueryString)
            ' Must run before validarEstados, because it writes the unfinished-scenario count that
            ' validarEstados reads from lblTerminado.
            LlenarDatosEscenarios(Request("idEstudio"))
            validarEstados()

        End If
    End Sub

    Private Sub LlenarDatosEscenarios(ByVal idEstudio As Integer)
        Dim audDaoHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        Dim daoescenario As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioEscenario
        Dim dsEscenarios As DsEstudioEscenario = daoescenario.ConsultarEscenariosPorIdEstudioquetienenHallazgos(Request("idEstudio"))
        Dim iEscenariosNoTerminados As Integer
        Dim iEscenariosTerminados As Integer
        Dim drEstudioEscenario As DsEstudioEscenario.TblEstudioEscenarioRow
        Dim ds As DataSet
        Dim audDaoRecomendacionesHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecomendacionesHallazgos
        Dim audDaoValidacionHallazgo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoValidacionHallazgo

        ' First pass: a scenario is marked seleccionado = True only when none of its findings has
        ' Respondido = False. For example, findings answered True, False, True give a count of 1,
        ' so the scenario is False. A scenario with no findings rows is marked True.
        For Each drEstudioEscenario In dsEscenarios.TblEstudioEscenario.Rows
            ds = audDaoHallazgos.ConsultarHallazgosyEstadoPlaneacionSeguimiento("040405", Request("idEstudio"), drEstudioEscenario.idEscenario, "")

            For Each dr As DataRow In ds.Tables(0).Rows
                If dr("Respondido") = False Then
                    ContadorHallazgossinDocumentar = ContadorHallazgossinDocumentar + 1
                End If
            Next

            If ContadorHallazgossinDocumentar > 0 Then
                drEstudioEscenario.seleccionado = False
            Else
                drEstudioEscenario.seleccionado = True
            End If

            ' Without this reset, unanswered findings from one scenario would carry into the next
            ' and wrongly mark it unfinished.
            ContadorHallazgossinDocumentar = 0

        Next

        ' Second pass rewrites each description in the DataSet as "id - description - status". For
        ' example, scenario 7 "Compras" becomes "7 - Compras - " followed by the lblTerminadoM or
        ' lblenEstudio resource text. The drop-down then shows this text.
        For Each drEstudioEscenario In dsEscenarios.TblEstudioEscenario.Rows
            If drEstudioEscenario.seleccionado = True Then
                iEscenariosTerminados = iEscenariosTerminados + 1
                drEstudioEscenario.descripcionEscenario = drEstudioEscenario.idEscenario & " - " & drEstudioEscenario.descripcionEscenario & " - " & String.Format(CStr(GetGlobalResourceObject("idioma", "lblTerminadoM")))
            Else
                iEscenariosNoTerminados = iEscenariosNoTerminados + 1
                drEstudioEscenario.descripcionEscenario = drEstudioEscenario.idEscenario & " - " & drEstudioEscenario.descripcionEscenario & " - " & String.Format(CStr(GetGlobalResourceObject("idioma", "lblenEstudio")))
            End If
        Next

        ' Holds the count of unfinished scenarios, not finished ones; validarEstados compares this
        ' text with "0".
        Me.lblTerminado.Text = iEscenariosNoTerminados

        Me.drpEscenarios.DataSource = dsEscenarios
        Me.drpEscenarios.DataTextField = dsEscenarios.TblEstudioEscenario.descripcionEscenarioColumn.ColumnName
        Me.drpEscenarios.DataValueField = dsEscenarios.TblEstudioEscenario.idEscenarioColumn.ColumnName

        ' After binding, SelectedValue is the first scenario's id, or empty if the list is empty;
        ' LlenarDatosHallazgos queries with that value.
        Me.drpEscenarios.DataBind()

        LlenarDatosHallazgos()

    End Sub

    Public Sub validarEstados()

        Dim sitiomap As SiteMapDao = SiteMapDao.ObtenerInstancia()
        ' Branches on whether any scenario is still unfinished. Only the first branch changes
        ' option 0404080102, and the fourth argument to ActivarOpcionMenu differs between the two
        ' branches.
        If lblTerminado.Text <> "0" Then
            sitiomap.ActivarOpcionMenu("0404080101", CInt(Request("idEstudio")), True, "0404080101")
            sitiomap.ActivarOpcionMenu("0404080102", CInt(Request("idEstudio")), False, "040408010302")
        ElseIf lblTerminado.Text = "0" Then
            sitiomap.ActivarOpcionMenu("0404080101", CInt(Request("idEstudio")), True, "0404080102")
        End If


        ' Reloads the menu after the ActivarOpcionMenu calls, with the same arguments Page_Load
        ' used.
        Dim unMaster As EncabezadoAudap = Me.Master
        Dim QueryString = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        unMaster.CargarMenu("0404", 8, QueryString, Request("idEstudio"), Request("idEmpresa")) 'cargar menu 

    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim ISistemaGestionRiesgosEtapaUno As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dtEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        ' TblEstudio(0) assumes the study exists; an empty result throws here.
        Dim DsEstudio As DsEstudio = ISistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = DsEstudio.TblEstudio(0).nombreEstudio

        Dim esEjemplo As Integer = dtEmpresa.EmpresaEjemplo(Request("idEmpresa"))
        ' A positive value from EmpresaEjemplo adds the localized "lblEjemplo" suffix to the
        ' company name.
        If esEjemplo > 0 Then
            Me.lblNombreEmpresa.Text = DsEstudio.TblEstudio(0).nombreEmpresa & "-" & String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEjemplo")))
        Else

            Me.lblNombreEmpresa.Text = DsEstudio.TblEstudio(0).nombreEmpresa
        End If
    End Sub

    Private Sub LlenarDatosHallazgos()

        Dim audDaoHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        ' Depends on drpEscenarios already being bound; the same "040405" code and empty last
        ' argument are used in every findings query on this page.
        Dim ds As DataSet = audDaoHallazgos.ConsultarHallazgosyEstadoPlaneacionSeguimiento("040405", Request("idEstudio"), drpEscenarios.SelectedValue, "")

        ' With no findings, the grid is hidden and the localized "lblNoExiste" message is shown in
        ' its place.
        If ds.Tables(0).Rows.Count <= 0 Then
            gvListaHallazgosControlInterno.Visible = False
            lblNoHallazgosControlInterno.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            lblNoHallazgosControlInterno.Visible = True
        Else
            gvListaHallazgosControlInterno.DataSource = ds.Tables(0)
            gvListaHallazgosControlInterno.DataBind()
            gvListaHallazgosControlInterno.Visible = True
            lblNoHallazgosControlInterno.Visible = False

        End If

    End Sub

    Protected Sub gvListaHallazgosControlInterno_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaHallazgosControlInterno.PageIndexChanging

        Dim audDaoHallazgos As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
        ' The data is queried again on each page change instead of being cached; PageIndex is set
        ' before DataBind so the new page is the one rendered.
        Dim ds As DataSet = audDaoHallazgos.ConsultarHallazgosyEstadoPlaneacionSeguimiento("040405", Request("idEstudio"), drpEscenarios.SelectedValue, "")
        gvListaHallazgosControlInterno.PageIndex = e.NewPageIndex()
        gvListaHallazgosControlInterno.DataSource = ds.Tables(0)
        gvListaHallazgosControlInterno.DataBind()

    End Sub


    Protected Sub gvListaHallazgosControlInterno_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaHallazgosControlInterno.RowDataBound

        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim Respondido = DirectCast(e.Row.FindControl("lblSi"), Label)
            Dim lblRespondido = DirectCast(e.Row.FindControl("lblRespondido"), Label)
            Dim lblResponder As Label = DirectCast(e.Row.FindControl("lblResponder"), Label)

            ' Compares the hidden label text with "True". Any other text, including empty, counts
            ' as not answered, shows "No" with the "Planear" action and increments contador.
            If Respondido.Text = Boolean.TrueString Then
                lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblSi")))
                lblResponder.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEditar")))

            Else
                lblRespondido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNo")))
                lblResponder.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "Planear")))
                contador += 1
            End If
        End If

    End Sub

    ''' <summary>
    ''' Evento para enviar a la pagina PlanSeguimienotHallazgosyRecomendacionesControInterno
    ''' </summary>
    Protected Sub gvListaHallazgosControlInterno_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaHallazgosControlInterno.RowCommand
        Dim IdEmpresa As Integer = Request("IdEmpresa")
        Try


            If e.CommandName = "RESPONDER" Then
                ' Walks from the LinkButton to its cell and then to the row, so the button must
                ' sit directly inside a grid cell for the cast to succeed.
                Dim row As GridViewRow = DirectCast(DirectCast(e.CommandSource, LinkButton).Parent.Parent, GridViewRow)

                Dim lblIdAmenaza As String = DirectCast(gvListaHallazgosControlInterno.Rows(row.RowIndex).Cells(2).FindControl("lblIdAmenaza"), Label).Text
                ' The row's action label (the localized "lblEditar" or "Planear" text set in
                ' RowDataBound) is passed on as the texto parameter.
                Dim texto As String = DirectCast(gvListaHallazgosControlInterno.Rows(row.RowIndex).Cells(3).FindControl("lblResponder"), Label).Text
                ' The finding id comes from the button's CommandArgument, and the scenario id
                ' comes from the drop-down's current selection.
                Response.Redirect("PlanSeguimienotHallazgosyRecomendacionesControInterno.aspx?IdEmpresa=" & IdEmpresa & "&idEstudio=" & Request("idEstudio") & "&texto=" & texto & _
                "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&idEscenario=" & drpEscenarios.SelectedValue & "&idHallazgo=" & e.CommandArgument)

            End If
        Catch ex As ExceptionLogicaNegocio
        End Try
    End Sub

    ''' <summary>
    ''' Only the grid is refreshed; the drop-down keeps the status text it received on first load.
    ''' </summary>
    Protected Sub drpEscenarios_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drpEscenarios.SelectedIndexChanged
        LlenarDatosHallazgos()
    End Sub

    ''' <summary>
    ''' Esto método redirecciona a la página del reporte
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        ' Values 2 through 6 each open a different report page with the same query parameters; any
        ' other value does nothing.
        Dim reporte As String = drpReportes.SelectedValue
        If reporte = CStr(2) Then
            Response.Redirect("~/Reportes/audEtapa8/ResponsablesdeImplantar.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf reporte = CStr(3) Then
            Response.Redirect("~/Reportes/audEtapa8/ResponsablesdeImplantarVenceTreintadias.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf reporte = CStr(4) Then
            Response.Redirect("~/Reportes/audEtapa8/AuditorAsignadoVenceTreintadias.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf reporte = CStr(5) Then
            Response.Redirect("~/Reportes/audEtapa8/CargosResponsablesdeImplantarVenceTreintadias.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        ElseIf reporte = CStr(6) Then
            Response.Redirect("~/Reportes/audEtapa8/PlanMejoramiento.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
        End If
    End Sub
End Class
