Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports System.Web.HttpContext
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Reportes

''' <summary>
''' Web page for one audit stage. It lists estimated and real hours per stage, and lets the user
''' type real hours for the current stage and tick overtime reasons. It saves both, then recomputes
''' stage states. Every step is keyed on the query values idEmpresa, idEstudio, idUsuario and id,
''' whose first six characters are the stage code used throughout.
''' </summary>
Public Class AvanceAuditoria
    Inherits BasePage

    Dim idEmpresa As Integer
    ''' <summary>
    ''' Menu and breadcrumb query fragment. It is an instance field, so it is lost between requests,
    ''' which is why validacionestados rebuilds it before reloading the menu.
    ''' </summary>
    Dim parametros As String

    ''' <summary>
    ''' The setup inside the If runs only on the first GET. validacionestados runs on every request,
    ''' so on a save postback it runs here during Load before btnGuardar_Click, and again inside the
    ''' click handler.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim idEtapaImpresion As String
            ' Runs before the menu is built because it may redirect away when the session user has
            ' no profile for the company.
            validarPermisos()
            ' Request lookups ignore case, so IdEmpresa and idEmpresa read the same value; for
            ' example idEmpresa=5, idEstudio=12, idUsuario=3 gives
            ' "?idEmpresa=5&idEstudio=12&idUsuario=3".
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            ' CInt requires idEstudio and IdEmpresa to be present and numeric; otherwise it raises
            ' an exception.
            DirectCast(Me.Master, EncabezadoAudap).CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            DirectCast(Me.Master, EncabezadoAudap).RutaPagina(Request("id"), parametros)
            If Not IsNothing(Request("IdEmpresa")) Then
                obtenerNombreEmpresaAndEstudio(CInt(Request("idEstudio")))
                ' The stage code is the first six characters of id, so id "04040201" loads stage
                ' "040402".
                llenarDatosAvanceAuditoria(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), Trim(Left(Request("id"), 6)))
                llenarDatosMotivosSobretiempo()
            End If
            idEtapaImpresion = Trim(Left(Request("id"), 6))
            ' The report on the chart viewer receives company, study and six-character stage code
            ' as its filter values.
            Dim rep As ReporteGraficaEstadoAvanceAuditoria = rvGraficaEstadoAvance.Report
            rep.IdEmpresa = Request("IdEmpresa")
            rep.IdEstudio = Request("idEstudio")
            rep.IdEtapa = idEtapaImpresion
        End If
        ' Outside the IsPostBack test on purpose, so stage states and the menu are recomputed on
        ' every request.
        validacionestados()
    End Sub
    ''' <summary>
    ''' Decides whether the save button stays enabled. It disables it for certain profiles, for the
    ''' consultant profile on stage 040401, and for stages up to 040405 once EstadoE5 of the closing
    ''' state is "T".
    ''' </summary>
    Public Sub validarPermisos()
        Dim DaoCierreEtapas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsEstadoCierreEnvio As DataSet = DaoCierreEtapas.ConsultarEstadoEtapa(Request("idEstudio"))
        Dim ds As DataSet
        Dim audDaoUsuario As New DaoUsuario
        ' The user id comes from the Sesion object stored under WebCambios.DATOS_SESION; profiles
        ' are read for the company in the query string.
        ds = audDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        If ds.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with only a URL ends the response, so the profile checks below
            ' never run on an empty result.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Or (not OrElse) evaluates all three comparisons; any match disables saving regardless of
        ' stage.
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            btnGuardar.Enabled = False
        End If
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor And Left(Request("id"), 6) = "040401" Then
            btnGuardar.Enabled = False
        End If

        ' Codes are compared as strings, which follows numeric order because all codes have six
        ' digits: "040403" passes, "040406" does not.
        If Left(Request("id"), 6) <= "040405" Then
            ' Reads the first row of the closing-state query, so at least one row must exist for
            ' the study.
            If dsEstadoCierreEnvio.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
                btnGuardar.Enabled = False
            End If
        End If
       
    End Sub
    'Funcion que carga los datos de pantalla de Avance de Auditoria
    Private Sub llenarDatosAvanceAuditoria(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEtapa As String)
        Dim daoAvanceAuditoria As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAvanceAuditoria
        ' The grid is bound only when rows exist; with zero rows it keeps whatever it had, which
        ' is empty on first load.
        Dim dtAvanceAuditoria As DataTable = daoAvanceAuditoria.ConsultarAvancedeAuditoria(idEmpresa, idEstudio, idEtapa).Tables(0)
        If dtAvanceAuditoria.Rows.Count > 0 Then
            gvListaAvanceAuditoria.DataSource = dtAvanceAuditoria
            gvListaAvanceAuditoria.DataBind()
        End If
    End Sub

    'Funcion que carga los datos de pantalla de Motivos de Sobretiempo
    Private Sub llenarDatosMotivosSobretiempo()
        Dim daoMotivosSobretiempo As New audDaoMotivosSobretiempo
        ' Unlike the progress grid, this grid is bound even when the table is empty.
        Dim dtMotivos As DataTable = daoMotivosSobretiempo.ConsultarMotivosSeleccionados(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6)).Tables(0)
        gvMotivosSobretiempo.DataSource = dtMotivos
        gvMotivosSobretiempo.DataBind()
    End Sub

    ''' <summary>
    ''' Fills the page title labels from the study loaded through the service locator. When
    ''' EmpresaEjemplo returns a positive number, the company name gets a "-" and the localized
    ''' lblEjemplo text appended.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        'Objetos de negocio.
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio _
                                                        (LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim daoEmpresa As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoEmpresa
        Dim result As Integer
        '*** se imprime titulo de la pagina con empresa y estudio
        Dim estudioNegocio As DsEstudio = servicio.CargarEstudio(idEstudio)
        ' Takes the first study row, so the study id must exist.
        lblNombreEstudio.Text = estudioNegocio.TblEstudio(0).nombreEstudio


        ' The company check uses idEmpresa from the query string, not the study passed in.
        result = CInt(daoEmpresa.EmpresaEjemplo(Request("idEmpresa")))

        If (result > 0) Then
            lblNombreEmpresa.Text = estudioNegocio.TblEstudio(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = estudioNegocio.TblEstudio(0).nombreEmpresa
        End If

    End Sub

    'Marcar los motivos que ya fueron reportados como los que realmente causaron sobretiempo.
    Protected Sub gvMotivosSobretiempo_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvMotivosSobretiempo.RowDataBound

        ' Header and footer rows are skipped. A data row whose lblIdMotivos is anything but "0"
        ' starts checked, so saving again keeps earlier choices unless the user unticks them.
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkMotivosSelecciona As CheckBox = DirectCast(e.Row.FindControl("chkSeleccionaMotivo"), CheckBox)
            Dim idMotivo As Label = DirectCast(e.Row.FindControl("lblIdMotivos"), Label)
            If (idMotivo.Text <> "0") Then
                chkMotivosSelecciona.Checked = True
            End If
        End If
       
    End Sub

    Protected Sub gvListaAvanceAuditoria_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAvanceAuditoria.RowDataBound

        ' Only the row of the current stage gets an editable box; all other rows show their hours
        ' as a label.
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim idEtapa As Label = DirectCast(e.Row.FindControl("lblIdEtapa"), Label)
            Dim lblHorasReales As Label = DirectCast(e.Row.FindControl("lblHorasReales"), Label)
            Dim textHorasReales As TextBox = DirectCast(e.Row.FindControl("txtHorasReales"), TextBox)

            ' The stage number is the last two of the six-character code; for id "04040305", Left
            ' gives "040403" and Right gives "03", so only the row whose lblIdEtapa is "03" is
            ' editable.
            If (idEtapa.Text = Right(Left(Request("id"), 6), 2)) Then
                ' CBool parses the strings "false" and "true" to the Boolean values.
                lblHorasReales.Visible = CBool("false")
                textHorasReales.Visible = CBool("true")
            Else
                lblHorasReales.Visible = CBool("true")
                textHorasReales.Visible = CBool("false")
            End If
        End If

    End Sub

    'Funcion para guardar.
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click

        ' Copies the ticked reasons and any non-empty hours into two typed datasets. It then
        ' replaces the stored reasons and writes the hours, and finally redirects to reload the
        ' page.
        Dim chkMotivosSelecciona As CheckBox

        'Objetos de negocio.
        Dim DsMotivosSobretiempoNegocio As DsMotivosSobretiempo = New DsMotivosSobretiempo
        Dim dsAvanceAuditoria As DsAvanceAuditoria
        Dim result, resultAvance As Integer
        Dim i As Integer
        Dim lblIdMotivos As Label
        Dim daoSiteMap As SiteMapDao = New SiteMapDao

        ' i indexes the typed table, not the grid, because rows are added only for ticked reasons;
        ' ticking grid rows 1 and 3 fills table rows 0 and 1.
        i = 0

        Dim daoMotivos As New audDaoMotivosSobretiempo()
        Dim daoAvanceAuditoria As New audDaoAvanceAuditoria()

        ' tomando los datos del grid gvMotivosSobretiempo y asignandolos a la tabla de DataSet DsMotivosSobretiempoNegocio.
        For Each Row As GridViewRow In gvMotivosSobretiempo.Rows
            If Row.RowType = DataControlRowType.DataRow Then
                chkMotivosSelecciona = CType(Row.FindControl("chkSeleccionaMotivo"), CheckBox)
                lblIdMotivos = DirectCast(Row.FindControl("lblIdMotivos"), Label)

                If chkMotivosSelecciona.Checked = True Then

                    ' The new row is appended first and then filled through the indexer i, so i
                    ' must equal the index of the row just added.
                    DsMotivosSobretiempoNegocio.TblMotivosSobretiempo.AddTblMotivosSobretiempoRow(DsMotivosSobretiempoNegocio.TblMotivosSobretiempo.NewTblMotivosSobretiempoRow)

                    DsMotivosSobretiempoNegocio.TblMotivosSobretiempo(i).idEmpresa = Request("idEmpresa")
                    DsMotivosSobretiempoNegocio.TblMotivosSobretiempo(i).idEstudio = Request("idEstudio")
                    DsMotivosSobretiempoNegocio.TblMotivosSobretiempo(i).idEtapa = Left(Request("id"), 6)
                    ' idMotivo always takes the number in cell 1. seleccionado gets that same
                    ' number only when lblIdMotivos is "0", otherwise 0: cell "7" with label "0"
                    ' gives 7/7, and with label "4" gives 0/7.
                    If lblIdMotivos.Text = "0" Then
                        ' Cell 1 must hold a numeric motive id or CInt throws, and that exception
                        ' is not caught here.
                        DsMotivosSobretiempoNegocio.TblMotivosSobretiempo(i).seleccionado = CInt(Row.Cells(1).Text)
                    Else
                        DsMotivosSobretiempoNegocio.TblMotivosSobretiempo(i).seleccionado = 0
                    End If

                    DsMotivosSobretiempoNegocio.TblMotivosSobretiempo(i).idMotivo = CInt(Row.Cells(1).Text)


                    i = i + 1
                End If
            End If
        Next

        dsAvanceAuditoria = New DsAvanceAuditoria
        ' The counter is reset because it now indexes the hours table.
        i = 0
        For Each Row As GridViewRow In gvListaAvanceAuditoria.Rows
            If Row.RowType = DataControlRowType.DataRow Then
                Dim textHorasReales As TextBox = DirectCast(Row.FindControl("txtHorasReales"), TextBox)
                Try
                    ' Empty boxes produce no row, so leaving the field blank writes no hours.
                    If textHorasReales.Text.ToString <> "" Then
                        dsAvanceAuditoria.TblAvanceAuditoria.AddTblAvanceAuditoriaRow(dsAvanceAuditoria.TblAvanceAuditoria.NewTblAvanceAuditoriaRow)
                        dsAvanceAuditoria.TblAvanceAuditoria(i).idEmpresa = Request("idEmpresa")
                        dsAvanceAuditoria.TblAvanceAuditoria(i).idEstudio = Request("idEstudio")
                        dsAvanceAuditoria.TblAvanceAuditoria(i).idEtapa = Left(Request("id"), 6)
                        ' CDbl parses with the current culture; a non-numeric entry throws here.
                        dsAvanceAuditoria.TblAvanceAuditoria(i).horasReales = CDbl(textHorasReales.Text)
                        i = i + 1
                    End If
                Catch ex As Exception
                    ' The error panel is shown and the handler exits before any delete or save, so
                    ' a bad hours value writes nothing.
                    ucErroresLN.Visible = True
                    Exit Sub
                End Try
            End If
        Next
        ' Only ExceptionLogicaNegocio is caught; any other exception leaves the handler.
        Try
            'Se elimina la selección de motivos anterior
            daoMotivos.EliminarMotivosSeleccionados(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6))
            ' The previous selection was deleted just before, so the stored set ends up exactly
            ' the ticked rows. Each insert reporting a positive result recomputes the stage states
            ' at once.
            For Each rowBk As DsMotivosSobretiempo.TblMotivosSobretiempoRow In DsMotivosSobretiempoNegocio.TblMotivosSobretiempo.Rows
                result = daoMotivos.GuardarMotivosSeleccionados(rowBk)
                If result > 0 Then
                    validacionestados()
                End If

            Next

            ' Hours rows are saved one at a time, and each positive result reruns the state
            ' recalculation.
            For Each rowAva As DsAvanceAuditoria.TblAvanceAuditoriaRow In dsAvanceAuditoria.TblAvanceAuditoria.Rows
                resultAvance = daoAvanceAuditoria.GuardarAvanceAuditoria(rowAva)
                If resultAvance > 0 Then
                    validacionestados()
                End If
            Next

            ' Reloads the page as a GET with the same context so the grids show the stored data.
            ' Redirect ends the response here.
            Response.Redirect("AvanceAuditoria.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))

            'Mostramos el boton de guardar
            btnGuardar.Visible = True
            ucErroresLN.Visible = False
        Catch ex As ExceptionLogicaNegocio
            ' On a business error the messages come from the exception. Rows written before the
            ' failure, including the earlier delete, remain written.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes stage states from hours and reasons, marking fixed code pairs with "T" through
    ''' ActualizarEstados. Real hours above estimated with no reasons shows a warning and marks one
    ''' pair. Otherwise a second pair is marked, only when the furthest finished step is below the
    ''' current id. At the end it reloads the menu.
    ''' </summary>
    Public Sub validacionestados()
        Dim daoSiteMap As SiteMapDao = New SiteMapDao
        Dim dt As DataTable
        Dim daoEstados As New audDaoEstadosEtapas
        Dim dsMaximo As DataSet
        ' This query takes study then company, the reverse of the other calls here.
        dsMaximo = daoEstados.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        Dim daoAvanceAuditoria As New audDaoAvanceAuditoria()
        dt = daoAvanceAuditoria.ConsultarAvancedeAuditoriaporidEtapa(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6)).Tables(0)
        Dim ds As DataSet
        ds = daoAvanceAuditoria.ConsultarAvanceporEtapa(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6))

        ' And evaluates both sides, so dt must have a row even when ds is empty. For example, 40
        ' estimated and 46 real enters this branch; 40 and 40 goes to the ElseIf.
        If dt.Rows(0).Item("horasEstimadas") < dt.Rows(0).Item("horasreales") And ds.Tables(0).Rows.Count > 0 Then
            Dim daoMotivos As New audDaoMotivosSobretiempo
            Dim dtMotivos As DataTable = daoMotivos.ConsultarMotivosporEstudioyEtapa(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6)).Tables(0)
            ' Overtime with no recorded reasons: the warning is shown and the stage's first code
            ' pair is set to "T" without checking the maximum step.
            If dtMotivos.Rows.Count = 0 Then
                lblNoMotivosSobretiempo.Text = String.Format(GetGlobalResourceObject("idioma", "lblNoMotivosSobretiempo"))
                lblNoMotivosSobretiempo.Visible = True
                ' The seven tests are independent Ifs, but the prefix has one value, so at most
                ' one runs.
                If Left(Request("id"), 6) = "040401" Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040104", "0404010401")
                End If
                If Left(Request("id"), 6) = "040402" Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040205", "0404020501")
                End If
                If Left(Request("id"), 6) = "040403" Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040310", "0404031001")
                End If
                If Left(Request("id"), 6) = "040404" Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040408", "0404040801")
                End If
                If Left(Request("id"), 6) = "040405" Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040508", "0404050801")
                End If
                If Left(Request("id"), 6) = "040406" Then
                    ' For stages 040406 and 040407 both codes passed are the same value.
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060601", "0404060601")
                End If
                If Left(Request("id"), 6) = "040407" Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070701", "0404070701")
                End If
            Else
                ' Reasons exist for the overtime, so the warning is hidden and the second code
                ' pair is used instead.
                lblNoMotivosSobretiempo.Visible = False
                ' String comparison of the maximum finished step with the full id. "0404020301" <
                ' "0404030501" lets the update run; a maximum equal to or past the id skips it.
                If (Left(Request("id"), 6) = "040401") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010301", "0404010402")
                End If
                If (Left(Request("id"), 6) = "040402") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404020401", "0404020502")
                End If
                If (Left(Request("id"), 6) = "040403") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040310", "0404031002")
                End If
                If (Left(Request("id"), 6) = "040404") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040408", "0404040802")
                End If
                If (Left(Request("id"), 6) = "040405") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040508", "0404050802")
                End If
                If (Left(Request("id"), 6) = "040406") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060601", "0404060602")
                End If
                If (Left(Request("id"), 6) = "040407") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                    daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070701", "0404070702")
                End If
            End If
        ElseIf (dt.Rows(0).Item("horasEstimadas") >= dt.Rows(0).Item("horasreales") And ds.Tables(0).Rows.Count > 0) Then

            lblNoMotivosSobretiempo.Visible = False
            If (Left(Request("id"), 6) = "040401") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404010301", "0404010402")
            End If


            If (Left(Request("id"), 6) = "040402") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404020401", "0404020502")
            End If
            If (Left(Request("id"), 6) = "040403") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040310", "0404031002")
            End If
            If (Left(Request("id"), 6) = "040404") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040408", "0404040802")
            End If
            If (Left(Request("id"), 6) = "040405") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "04040508", "0404050802")
            End If
            If (Left(Request("id"), 6) = "040406") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404060601", "0404060602")
            End If
            If (Left(Request("id"), 6) = "040407") And dsMaximo.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) Then
                daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "0404070701", "0404070702")
            End If
        End If

        ' Rebuilt because the field does not survive postbacks, and the menu must show the states
        ' just updated.
        parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
        DirectCast(Me.Master, EncabezadoAudap).CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        DirectCast(Me.Master, EncabezadoAudap).RutaPagina(Request("id"), parametros)
    End Sub
    'boton que direcciona al reporte
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' Opens the per-stage report with the same four query values.
        Response.Redirect("~/Reportes/audEtapa1/AvanceAuditoriaporEtapa.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub
    'boton que direcciona al mantenimientoMotivoSobretiempo
    Protected Sub btnMantMotivosSobretiempo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantMotivosSobretiempo.Click
        ' Goes to the reasons maintenance list, keeping company, study, stage id and user in the
        ' query.
        Response.Redirect("ListarMotivosSobretiempo.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
