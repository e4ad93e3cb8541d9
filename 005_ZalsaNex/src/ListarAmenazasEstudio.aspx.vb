Imports System.Web.UI.WebControls

Public Class ListarAmenazasEstudio
    Inherits BasePage

    ''' <summary>
    ''' Set only by obtenerNombreEmpresaAndEstudio when the loaded study is not finished, and read
    ''' later in ConsultarAreasSinRelacionar; Page_Load calls the first before LlenarDatosAmenazas
    ''' so the flag is set before it is checked.
    ''' </summary>
    Dim actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' Query-string values are kept in hidden-style labels so later handlers and redirects
            ' can rebuild URLs from them without rereading the request.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                Me.lblIdEstudio.Text = Request("IdEstudio")
                ' Order matters here: this call sets actualizarEstado, which the data-binding
                ' chain started on the next line depends on.
                obtenerNombreEmpresaAndEstudio(CInt(lblIdEstudio.Text))
                LlenarDatosAmenazas(CInt(lblIdEstudio.Text))
            End If
            'Se carga el menu lateral
            Dim enca As EncabezadoAudap = Master
            ' The side menu needs both ids as integers, so it is loaded only when both labels were
            ' filled; the breadcrumb route below is set in every first load, even with empty ids.
            If lblIdEstudio.Text <> "" AndAlso lblIdEmpresa.Text <> "" Then
                enca.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"), CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
                ' Runs after the menu so the to-do button colour reflects the current study and
                ' company.
                ValidarsiExistenToDos()
            End If
            enca.RutaPagina("04040305", "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        End If

    End Sub

    Private Sub ValidarsiExistenToDos()
        Dim existeToDos As Boolean = False
        Dim ddao As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim datos As DataSet

        Dim dao As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' Rows(0) is read directly, so an empty profile result throws here instead of falling
        ' through to either branch.
        Dim datosPerfil As DataSet = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)

        ' Consultor and profile 17 see only their own notes (filtered by the session user id);
        ' every other profile gets the supervisor query without that filter.
        If datosPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Consultor Or datosPerfil.Tables(0).Rows(0)("idPerfil") = 17 Then
            datos = ddao.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0, CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            datos = ddao.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)
        End If

        ' Any note with a trimmed state of "P" counts as pending; the loop stops at the first one,
        ' since one is enough to turn the button red.
        For Each fila As DataRow In datos.Tables(0).Rows
            If Trim(fila("estado")) = "P" Then
                existeToDos = True
                Exit For
            End If
        Next
        If existeToDos Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub
    ''' <summary>
    ''' Profile 6 gets the report drop-down added to the controls excluded from read-only mode; the
    ''' same list is returned for every profile.
    ''' </summary>
    Public Function habilitarControles()
        Dim ses As Sesion = Session(WebCambios.DATOS_SESION)
        If ses.IdPerfil = 6 Then
            Me.ControlesExcluidosReadOnly.Add(Me.drpReportes)
        End If
        Return Me.ControlesExcluidosReadOnly
    End Function
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim ds As Com.Alvozo.LogicaNegocio.DsEstudio = servicio.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
        ' A study not yet finished allows ConsultarAreasSinRelacionar to mark the
        ' threat-documentation step as done once all checks pass.
        If ds.TblEstudio(0).terminado = False Then
            actualizarEstado = True
        End If

    End Sub
    Private Sub LlenarDatosAmenazas(ByVal idEstudio As Integer)
        Dim servicio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim listarAmenazasEstudio As Com.Alvozo.LogicaNegocio.DsEstudioAmenaza = servicio.ConsultarAmenazasPorIdEstudio(idEstudio)
        Me.gvListaAmenaza.DataSource = listarAmenazasEstudio
        ' DataBind fires gvListaAmenaza_RowDataBound for every row, which fills lblTerminado;
        ' ConsultarAreasSinRelacionar below reads those texts, so it must run after the bind.
        Me.gvListaAmenaza.DataBind()
        Me.gvListaAmenaza.Visible = True
        ConsultarAreasSinRelacionar()
    End Sub

    Protected Sub gvListaAmenaza_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAmenaza.RowCommand
        Try
            ' Only the DOCUMENTAR command is handled; the command argument is used as the
            ' study-threat id in the target page URL.
            If e.CommandName = "DOCUMENTAR" Then
                Response.Redirect("DocumentarAmenaza.aspx?IdEstudioAmenaza=" & e.CommandArgument & "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            End If
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
        End Try
    End Sub
    Protected Sub gvListaAmenaza_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenaza.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim lblSi As Label = DirectCast(e.Row.FindControl("lblSi"), Label)
            Dim lblTerminado As Label = DirectCast(e.Row.FindControl("lblTerminado"), Label)
            ' lblSi holds the bound boolean as text, so it is compared with "True" and turned into
            ' the localized yes/no text that the finished-state check reads later.
            If lblSi.Text = Boolean.TrueString Then
                lblTerminado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblTerminado.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    End Sub

    Private Sub ConsultarAreasSinRelacionar()
        Dim servicio As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = Com.Alvozo.LogicaNegocio.LocalizadorServicios.ObtenerServicio(Com.Alvozo.LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim siteMapDao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        Dim todosTerminados As Boolean = True
        ' With at least one row, the study counts as finished only if every row shows the
        ' localized "yes" text; the first row that does not clears the flag and ends the loop.
        If Me.gvListaAmenaza.Rows.Count > 0 Then
            For Each fila As GridViewRow In Me.gvListaAmenaza.Rows
                Dim estado As Label = DirectCast(fila.FindControl("lblTerminado"), Label)
                If estado.Text <> String.Format(GetGlobalResourceObject("Idioma", "lblSi")) Then
                    todosTerminados = False
                    Exit For
                End If
            Next
        Else

            ' No threats at all counts as not finished, and the menu states from 04040301 to
            ' 04040305 are updated with "T" right here.
            todosTerminados = False
            siteMapDao.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "04040301", "04040305")
        End If

        If todosTerminados Then
            ' When this returns False only the area check runs, to show any unrelated areas, and
            ' no menu state is changed.
            Dim reg As Boolean = servicio.ConsultarAreasNoRelacionadasConAmenazas(CInt(Me.lblIdEstudio.Text))
            If reg = False Then
                ConsultarAreaNoRelacionada()
            Else

                ' VB's And does not short-circuit, so both checks always run and both warning
                ' labels can appear together; the step is closed only when both return True.
                If ConsultarEscenariosSinRelacionar() And ConsultarAreaNoRelacionada() Then
                    If (actualizarEstado) Then
                        Dim idVariable As String
                        Dim ultimoMenu As String = siteMapDao.UltimoMenuTerminado(Me.lblIdEstudio.Text, Me.lblIdEmpresa.Text)
                        ' Plain string comparison on equal-length digit codes keeps the later
                        ' code: "04040310" stays as is, while "04040302" is raised to "04040308".
                        idVariable = IIf(ultimoMenu > "04040308", ultimoMenu, "04040308")
                        siteMapDao.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "04040301", idVariable)

                        Dim enca As EncabezadoAudap
                        enca = Master
                        ' The menu is reloaded after the state update so the sidebar shows the new
                        ' step states in this same response.
                        enca.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, CInt(Me.lblIdEstudio.Text), CInt(Me.lblIdEmpresa.Text))

                        servicio.FijarEstadoTerminadoDocumentacionAmenazas(CInt(Me.lblIdEstudio.Text))

                    End If
                End If
            End If
        Else
            ' Any threat not yet finished updates only the states from 04040301 to 04040305.
            siteMapDao.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "04040301", "04040305")
        End If

    End Sub

    Private Function ConsultarEscenariosSinRelacionar() As Boolean
        Dim DAO As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenazaEscenario
        Dim ds As DataSet = DAO.EscenarioSinAmenaza(CInt(Me.lblIdEstudio.Text))
        If ds.Tables(0).Rows.Count > 0 Then
            Dim cadena As String = ""
            ' Ids are joined with a trailing ", " so the cut below can drop the last separator;
            ' ids 3 and 7 give "3, 7, " and then "3, 7".
            For Each dr As DataRow In ds.Tables(0).Rows
                cadena &= dr("idEscenario") & ", "
            Next
            Me.lblEscenariosSinRelacionar.Text = (String.Format(GetLocalResourceObject("lblEscenariosSinRelacionar")) + ". " & GetLocalResourceObject("EscenariosSinRelacion") & ": ")
            ' Reached only when at least one row exists, so cadena is never shorter than the two
            ' characters removed.
            Me.lblEscenariosSinRelacionar.Text += Left(cadena, Len(cadena) - 2)
            Me.lblEscenariosSinRelacionar.Visible = True
            Return False
        End If
        Return True
    End Function

    Private Function ConsultarAreaNoRelacionada() As Boolean
        Dim DAO As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenazaEscenario
        Dim ds As DataSet = DAO.AreaOrganizacionalSinAmenaza(CInt(Me.lblIdEstudio.Text))
        ' Works the same way as ConsultarEscenariosSinRelacionar, but lists organizational areas
        ' without a threat; False means at least one is shown to the user.
        If ds.Tables(0).Rows.Count > 0 Then
            Dim cadena As String = ""
            For Each dr As DataRow In ds.Tables(0).Rows
                cadena &= dr("idArea") & ", "
            Next
            Me.lblAreasSinRelacionar.Text = (String.Format(GetLocalResourceObject("lblAreasSinRelacionar")) + ". " & GetLocalResourceObject("AreasSinRelacion") & ": ")
            Me.lblAreasSinRelacionar.Text += Left(cadena, Len(cadena) - 2)
            Me.lblAreasSinRelacionar.Visible = True
            Return False
        End If
        Return True
    End Function


    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' Values "2" to "5" each open one stage-two report with the same query parameters; any
        ' other value leaves the page as it is.
        Dim reporte As String = drpReportes.SelectedValue
        If reporte = "2" Then
            Response.Redirect("../Reportes/Etapa2/ReporteDocumentacionAmenazas.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        ElseIf reporte = "3" Then
            Response.Redirect("../Reportes/Etapa2/ReporteAmenazaDependencia.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        ElseIf reporte = "4" Then
            Response.Redirect("../Reportes/Etapa2/ReporteAmenazaEscenario.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        ElseIf reporte = "5" Then
            Response.Redirect("../Reportes/Etapa2/ReporteAmenazasRiesgo.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' Passes the incoming "id" parameter through unchanged so the notes page can filter the
        ' same way ValidarsiExistenToDos does.
        Response.Redirect("~\audEjecutarAuditoria\EjecutarAuditoriaE2\ListarNotasAuditor.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & "&idEstudio=" & Me.lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

End Class
