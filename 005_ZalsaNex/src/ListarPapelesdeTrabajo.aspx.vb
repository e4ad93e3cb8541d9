Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports System.Web.UI.WebControls

''' <summary>
''' Page listing the audit working papers of one stage of a study, plus the magnetic references tied
''' to that stage. The stage is the first six characters of the "id" query value. Data is loaded on
''' first request, and each grid event handler queries again for whatever it needs.
''' </summary>
Public Class ListarPapelesdeTrabajo
    Inherits ZalsaNex.BasePage

    Dim parametros As String
    Dim idTipoEstudio As Integer
    ''' <summary>
    ''' Working-papers data object shared by the list, its paging, row binding and row command; some
    ''' methods declare a local with the same name but another type, which hides this one.
    ''' </summary>
    Dim Papeltrabajo As New audDaoPapelesTrabajo
    Dim db As IDataBase
    ''' <summary>
    ''' Used together with the db and Tipoestudio fields by llenarReferencias and
    ''' gvReferencias_RowCommand; the other methods build their own local data object instead.
    ''' </summary>
    Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio
    Dim Tipoestudio As DsEstudio

    ''' <summary>
    ''' Loads everything only when the request is not a postback; postbacks do not rebind here, so
    ''' grid handlers query the data again when they need it.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If (Not IsPostBack) Then
            Dim master As EncabezadoAudap
            ' Assigning Me.Master to master requires the page's master page to be of type
            ' EncabezadoAudap.
            master = Me.Master
            ' Query string passed on to the menu and path links; for example IdEmpresa=3,
            ' idEstudio=7 and idUsuario=2 gives "?idEmpresa=3&idEstudio=7&idUsuario=2".
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            master.CargarMenu("0404", 8, parametros, Request("idEstudio"), Request("IdEmpresa"))
            master.RutaPagina(Request("id"), parametros)

            ' Without IdEmpresa only the menu and page path are set and no grid or name label is
            ' filled.
            If (Not IsNothing(Request("IdEmpresa"))) Then


                ' The papers grid is always filled; the two stage checks below only add the
                ' reference grids.
                LlenarDatospapelesdetrabajo()

                'Pone visible los hallazgos del papel de trabajo.
                If Left(Request("id"), 6) = "040402" Then
                    ' For id "04040201", Left(...,6) gives "040402", so only the permanent-file
                    ' references grid is loaded.
                    llenarReferencias()
                End If

                'Pone visible las referencias de hallazgos y diseño y ejecucion de pruebas.
                If Left(Request("id"), 6) = "040405" Or Left(Request("id"), 6) = "040406" Or Left(Request("id"), 6) = "040407" Then

                    ' Stages 040405, 040406 and 040407 fill both the findings references and the
                    ' test design and plan references.
                    LlenarDatosReferenciasHallazgos()
                    LlenarDatosReferenciasDisenoyPlanEjecucion()


                End If

                ' CInt requires idEstudio to be numeric; a missing or non-numeric value makes the
                ' conversion throw.
                obtenerNombreEmpresaAndEstudio(CInt(Request("IdEstudio")))

            End If

        End If
    End Sub

    Private Sub LlenarDatospapelesdetrabajo()
        Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim tblpapeles As DataSet
        Dim estudio As DsEstudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        ' Study type 1 selects 9 as the last argument and any other type selects 8, so
        ' idTipoEstudio 2 sends 8.
        If estudio.TblEstudio(0).idTipoEstudio <> 1 Then
            tblpapeles = Papeltrabajo.ConsultarPapelesDeTrabajo(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), 8) ' Param 8: Id del administrador de auditoria del estudio
        Else
            tblpapeles = Papeltrabajo.ConsultarPapelesDeTrabajo(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), 9) ' Param 9: Id del administrador de auditoria del estudio de seguimiento
        End If

        ' Datos de los documentos de la etapa enviada por Query String
        If tblpapeles.Tables(0).Rows.Count <= 0 Then
            Me.gvListapapelesTrabajo.Visible = False
            Me.lblImpacto.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoExiste"))
            Me.lblImpacto.Visible = True

        Else

            Me.gvListapapelesTrabajo.DataSource = tblpapeles.Tables(0)
            Me.gvListapapelesTrabajo.DataBind()
            Me.gvListapapelesTrabajo.Visible = True
            lblImpacto.Visible = False

        End If
    End Sub

    Private Sub llenarReferencias()
        Dim Papeltrabajo As New audDaoArchivoPermanente

        ' These fields are written again here because page fields start empty on every request.
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)
        ' Asks for permanent-file references of the study with medium "Magnetico", passing the
        ' literal string "NULL" as the third argument.
        Dim tblpapeles As DataTable = Papeltrabajo.ConsultarReferenciasaRequerimientos(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEstudio"), "NULL", "Magnetico").Tables(0)

        If tblpapeles.Rows.Count <= 0 Then
            gvReferencias.Visible = False
            lblReferenciasMagneticasArchivoPermanente.Visible = False

        Else
            lblReferenciasMagneticasArchivoPermanente.Visible = True
            gvReferencias.DataSource = tblpapeles
            gvReferencias.DataBind()
            gvReferencias.Visible = True

            ' Grid row i is matched with table row i, so this requires the grid to show table rows
            ' in the same order and count.
            For i As Integer = 0 To gvReferencias.Rows.Count - 1
                If tblpapeles.Rows(i)("medio") = "Magnetico" Then
                    ' The link buttons live in the third column, which FindControl searches by
                    ' their markup ids.
                    CType(Me.gvReferencias.Rows(i).Cells(2).FindControl("lnkVerref"), LinkButton).Visible = True
                    ' Both branches hide lnkEditar; only lnkVerref depends on the row's medio
                    ' value.
                    CType(Me.gvReferencias.Rows(i).Cells(2).FindControl("lnkEditar"), LinkButton).Visible = False 'eliminó boton Editar'
                Else
                    CType(Me.gvReferencias.Rows(i).Cells(2).FindControl("lnkVerref"), LinkButton).Visible = False 'eliminó boton ver'
                    CType(Me.gvReferencias.Rows(i).Cells(2).FindControl("lnkEditar"), LinkButton).Visible = False 'eliminó boton Editar'
                End If
            Next

        End If
    End Sub

    Private Sub LlenarDatosReferenciasHallazgos()
        Dim tblHalazgos As DataTable
        Dim REfeciasHallazgos As New audDaoReferenciasHallazgos
        ' References are filtered by stage prefix, study and the medium "Magnetico".
        tblHalazgos = REfeciasHallazgos.ConsultarReferenciasHallazgosporEstudioyEtapa(Left(Request("id"), 6), Request("idEstudio"), "Magnetico").Tables(0)
        If tblHalazgos.Rows.Count <= 0 Then
            gvListaReferenciasHalazgos.Visible = False
            lblReferenciasMagneticasHallazgos.Visible = False
        Else
            lblReferenciasMagneticasHallazgos.Visible = True
            gvListaReferenciasHalazgos.DataSource = tblHalazgos
            gvListaReferenciasHalazgos.DataBind()
            gvListaReferenciasHalazgos.Visible = True

            ' Only rows whose medio is "Magnetico" get lnkVerrefHallazgos made visible; other rows
            ' keep the visibility they had.
            For i As Integer = 0 To gvListaReferenciasHalazgos.Rows.Count - 1
                If tblHalazgos.Rows(i)("medio") = "Magnetico" Then
                    CType(Me.gvListaReferenciasHalazgos.Rows(i).Cells(2).FindControl("lnkVerrefHallazgos"), LinkButton).Visible = True
                End If

            Next

        End If

    End Sub

    Protected Sub gvReferencias_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvReferencias.RowCommand
        Dim Papeltrabajo As New audDaoArchivoPermanente
        ' The study type is fetched again because the fields set in llenarReferencias are not kept
        ' across the postback.
        db = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Tipoestudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        'Comprueba error de sql.
        Try
            If e.CommandName = "VER" Then

                ' The row's CommandArgument selects one reference; only the first returned row is
                ' used.
                Dim tblpapeles As DataTable = Papeltrabajo.ConsultarReferenciasaRequerimientosporId(Tipoestudio.TblEstudio(0).idTipoEstudio, Request("idEstudio"), 0, e.CommandArgument, "Magnetico").Tables(0)
                ' For referencia "acta.pdf" the browser is sent to "~/RefPapeles/acta.pdf".
                Response.Redirect("~/RefPapeles/" & tblpapeles.Rows(0)("referencia"))

            End If
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the study through the service locator rather than the data object and takes the first
    ''' row for both labels.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim estudio As DsEstudio
        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        estudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa

    End Sub

    Protected Sub gvListapapelesTrabajo_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListapapelesTrabajo.RowCommand
        Dim idEmpresa As Integer = CInt(Request("IdEmpresa"))
        Try
            Select Case e.CommandName

                Case "VER"
                    ' Looks up the selected paper by the CommandArgument and reads its "enlace"
                    ' column as the target page.
                    Dim rutapapel As DataSet = Papeltrabajo.ConsultarPapelesDeTrabajoporid(e.CommandArgument)
                    ' The current query values are forwarded, for example enlace "~/Pagina.aspx"
                    ' becomes "~/Pagina.aspx?idEmpresa=3&idEstudio=7&id=04040201&idUsuario=2".
                    Response.Redirect("" & _
                                rutapapel.Tables(0).Rows(0)("enlace") & "" _
                                & "?idEmpresa=" & Request("idEmpresa") _
                                & "&idEstudio=" & Request("idEstudio") _
                                & "&id=" & Request("id") _
                                & "&idUsuario=" & Request("idUsuario"))

                ' Any other command, including the grid's own paging commands, does nothing here;
                ' paging is handled in PageIndexChanging.
                Case Else

            End Select

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the query from LlenarDatospapelesdetrabajo because the DataSource is not kept
    ''' between requests.
    ''' </summary>
    Protected Sub gvListapapelesTrabajo_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListapapelesTrabajo.PageIndexChanging
        Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim tblpapeles As DataSet
        Dim estudio As DsEstudio = daoEstudio.ConsultarDatosPoridEstudio(Request("idEstudio"), db)

        If estudio.TblEstudio(0).idTipoEstudio <> 1 Then
            tblpapeles = Papeltrabajo.ConsultarPapelesDeTrabajo(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), 8) ' Param 8: Id del administrador de auditoria del estudio
        Else
            tblpapeles = Papeltrabajo.ConsultarPapelesDeTrabajo(Request("idEmpresa"), Request("idEstudio"), Left(Request("id"), 6), 9) ' Param 9: Id del administrador de auditoria del estudio de seguimiento
        End If

        ' The new page index is set before DataBind so the rebound grid shows the requested page.
        Me.gvListapapelesTrabajo.PageIndex = e.NewPageIndex
        Me.gvListapapelesTrabajo.DataSource = tblpapeles.Tables(0)
        Me.gvListapapelesTrabajo.DataBind()
    End Sub

    ''' <summary>
    ''' Each data row runs its own query, using the first cell's text as the paper id, so that
    ''' column must show the id.
    ''' </summary>
    Protected Sub gvListapapelesTrabajo_RowDataBound(sender As Object, e As GridViewRowEventArgs) Handles gvListapapelesTrabajo.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim tblpapeles As DataSet
            Dim lnkVer As LinkButton = CType(e.Row.FindControl("lnkVer"), LinkButton)
            tblpapeles = Papeltrabajo.ConsultarPapelesDeTrabajoporid(e.Row.Cells(0).Text)
            ' A link equal to "~/" points only at the application root, so the view button is
            ' hidden for that row.
            If tblpapeles.Tables(0).Rows(0)("enlace") = "~/" Then
                lnkVer.Visible = False
            End If
        End If
    End Sub

    Protected Sub gvListaReferenciasHalazgos_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaReferenciasHalazgos.RowCommand
        Dim REfeciasHallazgos As audDaoReferenciasHallazgos
        Dim tblHalazgos As DataTable
        'Comprueba errores de sql.
        Try
            REfeciasHallazgos = New audDaoReferenciasHallazgos
            If e.CommandName = "VER" Then

                ' Combines the query-string idHallazgo with the row's CommandArgument and uses the
                ' first returned row.
                tblHalazgos = REfeciasHallazgos.ConsultarReferenciasHallazgos(Request("idHallazgo"), e.CommandArgument).Tables(0)

                ' Findings references are served from the "~/RefPapelesHallazgos/" folder.
                Response.Redirect("~/RefPapelesHallazgos/" & tblHalazgos.Rows(0)("referencia"))

            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

    Private Sub LlenarDatosReferenciasDisenoyPlanEjecucion()
        Dim ReferenciasDisenoyPlanEjecucion As New audDaoReferenciaPlanEjecucionPruebas
        Dim tblDisenoyPlanEjecucion As DataTable
        ' An empty fourth argument lists the stage's references; the row command calls the same
        ' method with the row's CommandArgument in that place.
        tblDisenoyPlanEjecucion = ReferenciasDisenoyPlanEjecucion.ConsultarReferenciasPlanEjecucionporidEstudioyidEtapayMedio(Request("idEstudio"), Left(Request("id"), 6), "magnetico", "").Tables(0)
        If tblDisenoyPlanEjecucion.Rows.Count <= 0 Then
            gvListaReferenciasDisenoyPlanEjecucion.Visible = False
            lblReferenciasMagneticasDisennoyPlan.Visible = False
        Else
            lblReferenciasMagneticasDisennoyPlan.Visible = True
            gvListaReferenciasDisenoyPlanEjecucion.DataSource = tblDisenoyPlanEjecucion
            gvListaReferenciasDisenoyPlanEjecucion.DataBind()
            gvListaReferenciasDisenoyPlanEjecucion.Visible = True

            ' Same row-by-index matching as the other reference grids: grid row i must correspond
            ' to table row i.
            For i As Integer = 0 To gvListaReferenciasDisenoyPlanEjecucion.Rows.Count - 1
                If tblDisenoyPlanEjecucion.Rows(i)("medio") = "Magnetico" Then
                    CType(Me.gvListaReferenciasDisenoyPlanEjecucion.Rows(i).Cells(2).FindControl("lnkVerrefDiseno"), LinkButton).Visible = True
                End If

            Next

        End If

    End Sub

    Protected Sub gvListaReferenciasDisenoyPlanEjecucion_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaReferenciasDisenoyPlanEjecucion.RowCommand

        'Comprueba errores de sql.
        Try

            If e.CommandName = "VER" Then

                Dim REfeciasHallazgos As New audDaoReferenciaPlanEjecucionPruebas
                ' Reuses the listing query with the row's CommandArgument as the fourth argument
                ' and takes the first returned row.
                Dim tblHalazgos As DataTable = REfeciasHallazgos.ConsultarReferenciasPlanEjecucionporidEstudioyidEtapayMedio(Request("idEstudio"), Left(Request("id"), 6), "magnetico", e.CommandArgument).Tables(0)

                ' Design and plan references redirect to the same folder as findings references.
                Response.Redirect("~/RefPapelesHallazgos/" & tblHalazgos.Rows(0)("referencia"))

            End If

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try
    End Sub

End Class
