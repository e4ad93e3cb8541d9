Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocioImpl
Imports Com.Alvozo.LogicaNegocio
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext
Imports System.Data
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

''' <summary>
''' Runs the audit-progress page, which shows each assigned auditor's planned hours per stage in a
''' matrix and takes the actual hours for the current stage. The first six characters of the id
''' query value pick the current stage, and every query and menu-state update uses that value
''' together with idEmpresa and idEstudio from the query string. On first load the page checks
''' permissions, builds the matrix, shows the first auditor's stage rows and records advances for
''' auditors with zero responsibility. On every request it then re-evaluates progress states in
''' ValidarEstados and the finished-audit message. Saving hours and closing stages 5 to 7 write
''' stage and audit states, then reload the master page menu so it shows them.
''' </summary>
Public Class AvanceAuditores
    Inherits BasePage

    Dim idEmpresa As Integer
    ''' <summary>
    ''' Set by CrearMatriz to the number of responsibility assignments plus one; nothing else in
    ''' this class reads it.
    ''' </summary>
    Private numeroFilas As Integer
    Private numeroColumnas As Integer
    ''' <summary>
    ''' Filled by the grid selection handler from the selected row's cell 1, so it holds a value
    ''' only during that postback.
    ''' </summary>
    Dim idAuditor As Integer

    Dim etapas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAsignaResponsabilidades
    ''' <summary>
    ''' Supplies the stage list and the planned hours per auditor and stage that CrearMatriz puts in
    ''' the matrix cells.
    ''' </summary>
    Dim recursostiempo As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoRecursosTiempo
    ''' <summary>
    ''' Supplies the list of assigned auditors, used for the matrix rows in CrearMatriz and as the
    ''' set of auditors ValidarEstados counts.
    ''' </summary>
    Dim asignaresponsabilidades As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAsignaResponsabilidades
    Dim avanceAuditoria As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAvanceAuditoria

    ''' <summary>
    ''' The Load event runs before postback control events, so on a button postback ValidarEstados
    ''' and MensajeTerminadaAuditoria below see the state from before the click handler runs.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim MenuPaginas As String
        ' Permissions, the matrix and the default auditor are set up only on the first request;
        ' postbacks depend on what the controls kept from it.
        If Not IsPostBack Then
            validarPermisos()
            Dim EMaster As EncabezadoAudap
            EMaster = CType(Me.Master, EncabezadoAudap)
            ' The same query string is rebuilt wherever the master menu is reloaded, so menu links
            ' keep the company, user and study of this page.
            MenuPaginas = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
            EMaster.CargarMenu("0404", 8, MenuPaginas, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            EMaster.RutaPagina(Request("id"), MenuPaginas)


            ' The data steps run only when the request carries IdEmpresa; without it only the menu
            ' and the state checks after this block run.
            If Not IsNothing(Request("IdEmpresa")) Then
                obtenerNombreEmpresaAndEstudio(Request("idEstudio"))
                Dim asignarHorasReales As Object
                ' CrearMatriz binds gvListaAvanceAuditor only when resource-time data exists, so
                ' when it returns Nothing the grid has no rows and the check below skips the
                ' default auditor.
                asignarHorasReales = CrearMatriz()
                ' The first auditor is shown by default, which matches btnGuardar using row 0 when
                ' no row has been selected.
                If gvListaAvanceAuditor.Rows.Count > 0 Then
                    llenarDatosEtapas(gvListaAvanceAuditor.Rows(0).Cells(1).Text)
                    LlenarDatosAuditor(gvListaAvanceAuditor.Rows(0).Cells(1).Text)
                End If
                ' Runs after the matrix is built and before the missing menu items are added,
                ' recording an advance for every auditor the data layer reports with zero
                ' responsibility in the current stage.
                GuardarAuditoresConResponsabilidadCero()


                '           Vervifica si hay intems faltantes para agregarlos y habilitarlos
                avanceAuditoria.AgregarItemsDeMenuFaltantes(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))

            End If
        End If
        ' Runs on every request, including postbacks, so the progress states and close-button
        ' visibility are refreshed each time the page is processed.
        ValidarEstados()
        MensajeTerminadaAuditoria()
    End Sub

    ''' <summary>
    ''' Reads the first stage-state row for the study and, when the final audit state is "TA", shows
    ''' the finished message only on the page of the last stage still in play. With E5 "T", E6 "T"
    ''' and E7 "NE" the message shows only on the 040406 page. With E5 "T" and both E6 and E7 "NE"
    ''' it shows only on the 040405 page. Expects at least one row, as do the other callers of
    ''' ConsultarEstadoEtapa.
    ''' </summary>
    Public Sub MensajeTerminadaAuditoria()
        Dim daoCierraEtapas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsEstado As DataSet
        dsEstado = daoCierraEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        If dsEstado.Tables(0).Rows(0).Item("EstadoFinalAuditoria") = "TA" Then

            ' Stage 7 is last when it is "T" and stage 6 is either "T" or "NE", so this branch and
            ' the next one both target the 040407 page.
            If dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" And dsEstado.Tables(0).Rows(0).Item("EstadoE6") = "T" And dsEstado.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
                If Microsoft.VisualBasic.Left(Request("id"), 6) = "040407" Then
                    lblAuditoriaTerminada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaTerminada"))
                End If
            ElseIf dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" And dsEstado.Tables(0).Rows(0).Item("EstadoE6") = "NE" And dsEstado.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
                If Microsoft.VisualBasic.Left(Request("id"), 6) = "040407" Then
                    lblAuditoriaTerminada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaTerminada"))
                End If
            ElseIf dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" And dsEstado.Tables(0).Rows(0).Item("EstadoE6") = "T" And dsEstado.Tables(0).Rows(0).Item("EstadoE7") = "NE" Then
                If Microsoft.VisualBasic.Left(Request("id"), 6) = "040406" Then
                    lblAuditoriaTerminada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaTerminada"))
                End If
            ElseIf dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" And dsEstado.Tables(0).Rows(0).Item("EstadoE6") = "NE" And dsEstado.Tables(0).Rows(0).Item("EstadoE7") = "NE" Then
                If Microsoft.VisualBasic.Left(Request("id"), 6) = "040405" Then
                    lblAuditoriaTerminada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaTerminada"))
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets which buttons are enabled for the session user and the study's stage states, and sets
    ''' the stage-closed label. Runs only on first load, so Enabled values set here must survive
    ''' postbacks through the controls' own state.
    ''' </summary>
    Public Sub validarPermisos()
        Dim daoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim ds As DataSet
        ' Looks up the profile of the signed-in user, taken from the session object, for the
        ' company in the query string.
        ds = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        If ds.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect ends the current response, so the checks below run only when a
            ' profile row exists.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' A consultant may view but not save on pages whose id begins with 040401.
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor And Microsoft.VisualBasic.Left(Request("id"), 6) = "040401" Then
            btnGuardar.Enabled = False
        End If

        ' These profiles, including profile 17, can neither save hours nor close any of stages 5
        ' to 7.
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            btncerrarE5.Enabled = False
            btncerrarE6.Enabled = False
            btncerrarE7.Enabled = False
            btnGuardar.Enabled = False
        End If

        Dim daoCierraEtapas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsEstado As DataSet
        dsEstado = daoCierraEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        ' Compares six-character digit strings, whose string order matches numeric order; for
        ' example "040403" <= "040405" is true, so once stage 5 is "T" saving is also disabled on
        ' every page up to 040405.
        If Microsoft.VisualBasic.Left(Request("id"), 6) <= "040405" And dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btncerrarE5.Enabled = False
            btnGuardar.Enabled = False
        ElseIf Microsoft.VisualBasic.Left(Request("id"), 6) = "040406" And dsEstado.Tables(0).Rows(0).Item("EstadoE6") = "T" Then
            btncerrarE6.Enabled = False
            btnGuardar.Enabled = False
        ElseIf Microsoft.VisualBasic.Left(Request("id"), 6) = "040407" And dsEstado.Tables(0).Rows(0).Item("EstadoE7") = "T" Then
            btncerrarE7.Enabled = False
            btnGuardar.Enabled = False
        End If

        ' Sets the closed message only on the page of the stage that is closed; the other stage
        ' pages keep the label as it is.
        If dsEstado.Tables(0).Rows(0).Item("EstadoE5") = "T" And Microsoft.VisualBasic.Left(Request("id"), 6) = "040405" Then
            lblAuditoriaCerrada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaCerradaE5"))
        ElseIf dsEstado.Tables(0).Rows(0).Item("EstadoE6") = "T" And Microsoft.VisualBasic.Left(Request("id"), 6) = "040406" Then
            lblAuditoriaCerrada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaCerradaE6"))
        ElseIf dsEstado.Tables(0).Rows(0).Item("EstadoE7") = "T" And Microsoft.VisualBasic.Left(Request("id"), 6) = "040407" Then
            lblAuditoriaCerrada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaCerradaE7"))
        End If

    End Sub

    ''' <summary>
    ''' Builds the auditor-by-stage matrix of planned hours, binds it to gvListaAvanceAuditor and
    ''' returns the table, or Nothing when no resource-time data exists.
    ''' </summary>
    Private Function CrearMatriz()
        Dim dsValidar As DataSet
        ' Queries with auditor 0 and stage "0" only to learn whether the study has any
        ' resource-time rows; when it has none the grid is left unbound.
        dsValidar = recursostiempo.ConsultarRecursosTiempoAuditor(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), 0, "0")
        If dsValidar.Tables(0).Rows.Count > 0 Then
            Dim dsEtapas As DataSet
            Dim dsAsignaResponsabilidades As DataSet
            dsEtapas = recursostiempo.ConsultarEtapas(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
            dsAsignaResponsabilidades = asignaresponsabilidades.consultarAsignaciondeResponsabilidades(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))

            numeroFilas = dsAsignaResponsabilidades.Tables(0).Rows.Count + 1
            Dim dtDatosEstudio As DataTable = New DataTable()


            Dim IdUsuario As String
            Dim Auditor As String
            Dim tipoIdUser As System.Type = System.Type.GetType("System.Int32")
            Dim tipoAuditor As System.Type = System.Type.GetType("System.String")
            IdUsuario = " "
            Auditor = "  "
            ' The id and auditor columns get names of one and two spaces so their headers show
            ' blank while the names stay distinct, which DataTable column names must be.
            dtDatosEstudio.Columns.Add(IdUsuario, tipoIdUser)
            dtDatosEstudio.Columns.Add(Auditor, tipoAuditor)


            Dim i As Integer = 0
            For Each row As DataRow In dsEtapas.Tables(0).Rows
                ' Each stage adds a column titled with the localized stage label and the last two
                ' characters of its idEtapa; for "040405" that gives the label followed by ". 05".
                ' Two stages ending in the same two characters would make Columns.Add throw a
                ' duplicate-name error.
                dtDatosEstudio.Columns.Add(String.Format(GetGlobalResourceObject("Idioma", "lblEtapa")) & ". " & Microsoft.VisualBasic.Right(row("idEtapa"), 2), tipoAuditor)
            Next row

            Dim nuevaFila As DataRow

            ' Only the id and auditor are filled here; the stage cells stay empty until the loop
            ' after DataBind writes the hours into the grid cells.
            For Each row As DataRow In dsAsignaResponsabilidades.Tables(0).Rows
                nuevaFila = dtDatosEstudio.NewRow
                nuevaFila(IdUsuario) = row("idUsuario")
                nuevaFila(Auditor) = row("auditor")
                dtDatosEstudio.Rows.Add(nuevaFila)
            Next row

            gvListaAvanceAuditor.DataSource = dtDatosEstudio
            gvListaAvanceAuditor.DataBind()
            gvListaAvanceAuditor.HeaderRow.Cells(0).Visible = True
            gvListaAvanceAuditor.HeaderRow.Cells(1).Visible = True

            ' The code reads cell 1 as the user id and treats cells from index 3 on as stages,
            ' with cell i mapped to stage row i - 3; for example cell 3 is stage row 0 and cell 4
            ' is stage row 1.
            For Each row As GridViewRow In gvListaAvanceAuditor.Rows
                If row.RowType = DataControlRowType.DataRow Then
                    row.Cells(0).Visible = True
                    row.Cells(0).Font.Bold = True
                    row.Cells(1).Font.Bold = False
                    row.Cells(1).Width = 300
                    gvListaAvanceAuditor.RowStyle.HorizontalAlign = HorizontalAlign.Justify
                    For i = 3 To row.Cells.Count - 1
                        Dim celdaGrid As TableCell = row.Cells(i)
                        Dim labelid As New Label
                        ' A hidden label keeps the stage id inside the cell, and the query below
                        ' uses it.
                        labelid.Text = dsEtapas.Tables(0).Rows(i - 3).Item("idEtapa")
                        labelid.Visible = False
                        celdaGrid.Controls.Add(labelid)
                        Dim ds As DataSet
                        ' One query per auditor and stage cell, so the number of calls grows with
                        ' auditors times stages.
                        ds = recursostiempo.ConsultarRecursosTiempoAuditor(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), CInt(row.Cells(1).Text), labelid.Text)
                        Dim horasXaudit As Decimal = 0
                        ' When several rows come back the cell shows the value from the last one,
                        ' rounded to two decimals by FormatNumber; when none come back it shows 0.
                        For Each fila As DataRow In ds.Tables(0).Rows
                            horasXaudit = FormatNumber(fila("HorasporAuditor"), 2)
                        Next

                        row.Cells(i).Text = horasXaudit

                        Dim horasReal As New Label
                        horasReal.Text = row.Cells(i).Text
                    Next i
                    i = 3
                End If
            Next
            Return dtDatosEstudio
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Binds gvListaEtapas with the given auditor's resource-time rows for the current stage;
    ''' gvListaEtapas_RowDataBound then decides which row is editable.
    ''' </summary>
    Private Sub llenarDatosEtapas(ByVal idUsuario As Integer)
        Dim daoRecursosTiempo As New audDaoRecursosTiempo
        Dim dtRecursosTiempo As DataTable

        ' The caller passes cell text, which is converted to Integer on the call, so a non-numeric
        ' cell would throw before this query runs.
        dtRecursosTiempo = daoRecursosTiempo.ConsultarRecursosTiempoAuditorPorId(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), idUsuario, Microsoft.VisualBasic.Left(Request("id"), 6)).Tables(0)

        gvListaEtapas.DataSource = dtRecursosTiempo
        gvListaEtapas.DataBind()

    End Sub

    ''' <summary>
    ''' Shows the auditor's name from the first row returned, so the query must return at least one
    ''' row for the given user.
    ''' </summary>
    Private Sub LlenarDatosAuditor(ByVal idUsuario As Integer)
        Dim DaoAsigResponsabilidades As New audDaoAsignaResponsabilidades
        Dim dsLista As DataSet
        dsLista = DaoAsigResponsabilidades.ConsultarListaAuditoresyResponsabilidades(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), idUsuario)
        lblAuditor.Text = String.Format(GetGlobalResourceObject("Idioma", "lblAuditor")) & ": " & dsLista.Tables(0).Rows(0).Item("auditor")
    End Sub

    ''' <summary>
    ''' Fills the study and company name labels; the company name gets the localized example suffix
    ''' when EmpresaEjemplo returns a count above zero.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim LNEstudioEmpresaImpl As ISistemaGestionRiesgosEtapaUno = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), ISistemaGestionRiesgosEtapaUno)
        Dim daoEmpresa As New DaoEmpresa
        Dim day As Integer
        Dim dsestudio As DsEstudio
        dsestudio = LNEstudioEmpresaImpl.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsestudio.TblEstudio(0).nombreEstudio
        day = daoEmpresa.EmpresaEjemplo(CInt(Request("idEmpresa")))
        If day > 0 Then
            lblNombreEmpresa.Text = dsestudio.TblEstudio(0).nombreEmpresa & "-" & String.Format(GetGlobalResourceObject("Idioma", "lblEjemplo"))
        Else
            lblNombreEmpresa.Text = dsestudio.TblEstudio(0).nombreEmpresa
        End If
    End Sub

    ''' <summary>
    ''' Uses e.NewSelectedIndex because SelectedIndex still holds the old selection while this event
    ''' runs; the selected row's cell 1 text is taken as the auditor id.
    ''' </summary>
    Protected Sub gvListaAvanceAuditor_SelectedIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewSelectEventArgs) Handles gvListaAvanceAuditor.SelectedIndexChanging

        idAuditor = gvListaAvanceAuditor.Rows(e.NewSelectedIndex).Cells(1).Text

        llenarDatosEtapas(idAuditor)

        LlenarDatosAuditor(idAuditor)

    End Sub

    ''' <summary>
    ''' Gathers the actual hours typed in gvListaEtapas into a typed table first and saves them
    ''' afterwards, so a bad entry stops the whole save before anything is written.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim dsAvanceAuditoria As New DsAvanceAuditoria
        Dim pos As Integer = 0

        Dim daoAvanceAuditor As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoAvanceAuditoria

        ' Only rows with non-empty text are collected; gvListaEtapas_RowDataBound shows the
        ' textbox only on the current stage's row.
        For Each row As GridViewRow In gvListaEtapas.Rows
            If row.RowType = DataControlRowType.DataRow Then
                Dim horasReales As TextBox = row.FindControl("txtHorasReales")
                Try
                    If horasReales.Text <> "" Then
                        ' pos always points at the row just added, because it only advances after
                        ' a row has been appended and filled.
                        dsAvanceAuditoria.TblAvanceAuditoria.AddTblAvanceAuditoriaRow(dsAvanceAuditoria.TblAvanceAuditoria.NewTblAvanceAuditoriaRow)
                        dsAvanceAuditoria.TblAvanceAuditoria(pos).idEmpresa = CInt(Request("idEmpresa"))
                        dsAvanceAuditoria.TblAvanceAuditoria(pos).idEstudio = CInt(Request("idEstudio"))
                        dsAvanceAuditoria.TblAvanceAuditoria(pos).idEtapa = Microsoft.VisualBasic.Left(Request("id"), 6)
                        ' CDbl throws on text such as "abc", which is caught below to show the
                        ' error control and leave without saving any row.
                        dsAvanceAuditoria.TblAvanceAuditoria(pos).horasReales = CDbl(horasReales.Text)
                        ' When no row is selected SelectedIndex is -1, and Math.Max(-1, 0) gives
                        ' 0, so the hours go to the first auditor, the one Page_Load shows by
                        ' default.
                        dsAvanceAuditoria.TblAvanceAuditoria(pos).idAuditor = gvListaAvanceAuditor.Rows(Math.Max(gvListaAvanceAuditor.SelectedIndex, 0)).Cells(1).Text
                        pos = pos + 1
                    End If
                Catch ex As Exception
                    ucErroresLN.Visible = True
                    Exit Sub
                End Try
            End If
        Next
        Try


            For Each fila As DsAvanceAuditoria.TblAvanceAuditoriaRow In dsAvanceAuditoria.TblAvanceAuditoria
                ' Each saved row that reports a result above zero re-runs ValidarEstados, so the
                ' progress states reflect the new hours before the page reloads.
                Dim result As Integer = daoAvanceAuditor.GuardarAvanceAuditores(fila)

                If result > 0 Then
                    ValidarEstados()
                End If
            Next
            ' Redirects to this page with the same query values so the next request reloads every
            ' grid and state from the database.
            Response.Redirect("AvanceAuditores.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
            btnGuardar.Visible = True
            ucErroresLN.Visible = False

        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try
    End Sub


    ''' <summary>
    ''' Records an advance in the current stage for each auditor the data layer returns as having
    ''' zero responsibility for it.
    ''' </summary>
    Public Sub GuardarAuditoresConResponsabilidadCero()
        Dim daoAvanceAUD As New audDaoAvanceAuditoria
        Dim dsAuditores As DataSet
        dsAuditores = daoAvanceAUD.ConsultarAuditoresConResponsabilidadCero(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), Microsoft.VisualBasic.Left(Request("id"), 6))
        ' The Try wraps the whole loop, so the first business-logic error stops it and the
        ' remaining auditors are not processed on this request.
        Try
            For Each filaAuditor As DataRow In dsAuditores.Tables(0).Rows
                daoAvanceAUD.GuardarAvanceAuditoresQueTienenPorcentajeResponsabilidadCero(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), Microsoft.VisualBasic.Left(Request("id"), 6), filaAuditor("idUsuario"))
            Next
        Catch ex As ExceptionLogicaNegocio
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try
    End Sub


    ''' <summary>
    ''' Counts how many assigned auditors already have advance rows in the current stage and moves
    ''' the progress states on or back to match, then reloads the master menu so it shows the
    ''' changed states.
    ''' </summary>
    Public Sub ValidarEstados()
        Dim contadorAux As Integer = 0
        Dim ds As DataSet
        Dim daoSitioMapaEstados As New SiteMapDao
        ds = asignaresponsabilidades.consultarAsignaciondeResponsabilidades(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
        Dim dsAvance As DsAvanceAuditoria

        ' An auditor counts once when ConsultarAvancedeAuditores returns any row; for example with
        ' three auditors and advances from only two, contadorAux is 2 and the second branch below
        ' runs.
        For Each Filarow As DataRow In ds.Tables(0).Rows
            dsAvance = avanceAuditoria.ConsultarAvancedeAuditores(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), Microsoft.VisualBasic.Left(Request("id"), 6), Filarow("idUsuario"))

            If dsAvance.Tables(0).Rows.Count > 0 Then
                contadorAux += 1
            End If
        Next
        Dim daoDesarrollaAuditorias As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        Dim Sitio As New DaoSitio

        Dim dsMaxEstado As DataSet
        dsMaxEstado = daoDesarrollaAuditorias.ConsultarMaximopasoTerminadoDesarrolloAuditorias(CInt(Request("idEstudio")), CInt(Request("idEmpresa")))


        ' Moves forward only when every auditor has advances and the furthest finished step
        ' recorded is still below this page id. When all have advances but that step has already
        ' reached the id, neither branch runs.
        If contadorAux = ds.Tables(0).Rows.Count And dsMaxEstado.Tables(0).Rows(0).Item("maximo") < Request("id") Then
            'Cuando todos los auditores hayan terminado de registrar avances pasar al siguiente item de la barra de progreso

            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040401" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404010402", "0404020101") 'aniadir siguiente  etapa 2 DEFINIR Y ESTABLECER OBJETIVOS DE AUDITORIA
            End If

            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040402" Then
                Dim daoAuditoria As New DaoAuditoriaEstudio
                Dim ds1 As DataSet
                ' Expects at least one audit-study row for this study; the choice of the second
                ' menu id depends on whether its idTrabajo is null.
                ds1 = daoAuditoria.ConsultarAuditoriaEstudio(CInt(Request("idEmpresa")), Request("idEstudio"), "", "")
                If IsDBNull(ds1.Tables(0).Rows(0).Item("idTrabajo")) Then
                    daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404020402", "04040301")
                Else
                    daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404020402", "04040303")
                End If
                Dim dsEstadosV2 As DataSet
                dsEstadosV2 = avanceAuditoria.ConsultarEstadoOpcionesAuditoria(CInt(Request("idEmpresa")), CInt(Request("idEstudio")))
                ' When exactly two option-state rows come back, the update is repeated with
                ' "04040303", which overrides the target chosen for a null idTrabajo.
                If dsEstadosV2.Tables(0).Rows.Count = 2 Then
                    daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404020402", "04040303")
                End If
            End If

            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040403" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404031002", "04040405")
            End If

            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040404" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404020402", "04040501")
            End If
            ' Stages 5 to 7 do not move forward here: the page only shows the close button, and
            ' the click handler then sets the states.
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040405" Then
                btncerrarE5.Visible = True
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040406" Then
                btncerrarE6.Visible = True
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040407" Then
                btncerrarE7.Visible = True
            End If

        ElseIf contadorAux <> ds.Tables(0).Rows.Count Then
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040401" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404010402", "0404010402")  'REBOTE ETAPA 1 
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040402" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404020402", "0404020502")  'REBOTE ETAPA 2
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040403" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404020502", "0404031002") 'REBOTE ETAPA 3
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040404" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404031002", "0404040802")
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040405" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404040802", "0404050802") 'REBOTE ETAPA 5
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040406" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060602", "0404060602")
            End If
            If Microsoft.VisualBasic.Left(Request("id"), 6) = "040407" Then
                daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404070702", "0404070702")
            End If

        End If
        ' The menu is reloaded after the state updates because Page_Load had already loaded it
        ' from the earlier states.
        Dim EMaster As EncabezadoAudap
        EMaster = CType(Me.Master, EncabezadoAudap)
        Dim MenuPaginas As String
        MenuPaginas = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        EMaster.CargarMenu("0404", 8, MenuPaginas, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        EMaster.RutaPagina(Request("id"), MenuPaginas)
    End Sub

    ''' <summary>
    ''' Runs when stage 5 closes: it removes areas and sites that no longer belong to stages 6 and
    ''' 7, then sets the stage and audit states from the areas still left for those stages.
    ''' </summary>
    Public Sub ValidaEstadosyEliminaInfoparaEtapa5()
        Dim daoSitio1 As New DaoSitio
        Dim daoAreasE5 As New audDaoAreasE6yE7
        Dim ds As DataSet
        Dim dsArea2 As DataSet
        ds = daoAreasE5.AreasOrganizacionalesqueyanosondePruebasdeCumplimiento(CInt(Request("idEstudio")), "")
        dsArea2 = daoAreasE5.AreasOrganizacionalesqueyanosondePruebasdeSustantivas(CInt(Request("idEstudio")), "")
        ' Areas no longer under compliance tests are removed from 040406 with their sites, and
        ' areas no longer under substantive tests from 040407, in the same way below.
        If ds.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In ds.Tables(0).Rows
                daoSitio1.EliminaAreasConOficina(row("idArea"), row("idEstudioArea"), "040406", CInt(Request("idEstudio")))
                Dim dsSitios As DataSet
                dsSitios = daoSitio1.ConsultarSitio(CInt(Request("idEstudio")), "040406", row("idArea"))
                For Each row2 As DataRow In dsSitios.Tables(0).Rows
                    ' Only sites whose idArea matches the removed area are deleted.
                    If row2("idArea") = row("idArea") Then
                        daoSitio1.EliminaSitio(row2("idSitio"))
                    End If
                Next
            Next
        End If
        If dsArea2.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In dsArea2.Tables(0).Rows
                daoSitio1.EliminaAreasConOficina(row("idArea"), row("idEstudioArea"), "040407", CInt(Request("idEstudio")))
                Dim dsSitios As DataSet
                dsSitios = daoSitio1.ConsultarSitio(CInt(Request("idEstudio")), "040407", row("idArea"))
                For Each row2 As DataRow In dsSitios.Tables(0).Rows
                    If row2("idArea") = row("idArea") Then
                        daoSitio1.EliminaSitio(row2("idSitio"))
                    End If
                Next
            Next
        End If

        Dim ds1 As DataSet
        ' ds is reused from here on: it now holds the current compliance-test areas, and together
        ' with ds1 it picks one of the branches below.
        ds = daoAreasE5.AreasOrganizacionalesPruebasdeCumplimiento(CInt(Request("idEstudio")), "")
        ds1 = daoAreasE5.AreasOrganizacionalesPruebasSustantivas(CInt(Request("idEstudio")), "")
        Dim daohallazgos As New audDaoHallazgos
        Dim doasitiomapvalidacionfinetap5 As SiteMapDao
        doasitiomapvalidacionfinetap5 = New SiteMapDao
        doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "040408", "040408030302")
        Dim dsHallazgos As DataSet
        dsHallazgos = daohallazgos.ConsultarExistenciadeHallazgos(CInt(Request("idEstudio")), Microsoft.VisualBasic.Left(Request("id"), 6))
        Dim siteMapInstancia As SiteMapDao
        siteMapInstancia = SiteMapDao.ObtenerInstancia()
        ' The menu option at 040408 is enabled when findings exist for the current stage;
        ' otherwise a different option is set to disabled.
        If dsHallazgos.Tables(0).Rows.Count > 0 Then
            siteMapInstancia.ActivarOpcionMenu("040408", CInt(Request("idEstudio")), True, "0404080101")
            siteMapInstancia.ActivarOpcionMenu("0404080102", CInt(Request("idEstudio")), False, "040408030302")
        Else
            siteMapInstancia.ActivarOpcionMenu("04040801", CInt(Request("idEstudio")), False, "040408010302")
        End If

        Dim daocierreEtapas As New audDaoCierreEtapas
        ' Compliance areas take priority whatever ds1 holds: stage 6 becomes "EE", stage 7 "PI"
        ' and the audit "EA".
        If ds.Tables(0).Rows.Count > 0 Then
            doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404050802", "0404060101")  'REBOTE ETAPA 6
            siteMapInstancia.ActivarOpcionMenu("040406", CInt(Request("idEstudio")), True, "0404060603")
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), True, "0404070703")

            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040405")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "EE", "040406")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "PI", "040407")
            daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "EA")

        ElseIf ds.Tables(0).Rows.Count = 0 And ds1.Tables(0).Rows.Count > 0 Then
            doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404050803", "0404050803")
            doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "P", "040406", "0404060101")  'REBOTE ETAPA 6
            doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "040407", "0404070101")
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), True, "0404070101")

            siteMapInstancia.ActivarOpcionMenu("040406", CInt(Request("idEstudio")), False, "0404060603")
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), True, "0404070703")

            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040405")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "NE", "040406")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "EE", "040407")
            daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "EA")
        ElseIf ds.Tables(0).Rows.Count = 0 And ds1.Tables(0).Rows.Count = 0 Then
            doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404050801", "0404050803")
            doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "P", "04040601", "0404060603")
            doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "P", "040407", "0404070703")
            siteMapInstancia.ActivarOpcionMenu("040406", CInt(Request("idEstudio")), False, "0404060603")
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), False, "0404070703")

            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040405")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "NE", "040406")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "NE", "040407")
            daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "TA")
        End If
    End Sub

    ''' <summary>
    ''' Runs when stage 6 closes and sets stage 7 and the audit state from the substantive-test
    ''' areas and the stage 6 areas.
    ''' </summary>
    Public Sub ValidarEstadosdeEtapa6()
        Dim daoAreasE5 As New audDaoAreasE6yE7
        Dim daoAreasE6 As New audDaoAreasE6yE7
        Dim dsArea2 As DataSet
        Dim daohallazgos As New audDaoHallazgos
        Dim daoSitioMapaEstados As New SiteMapDao
        Dim dsarea3 As DataSet
        dsArea2 = daoAreasE5.AreasOrganizacionalesPruebasSustantivas(CInt(Request("idEstudio")), "")
        dsarea3 = daoAreasE6.ConsultarAreaEtapa6(CInt(Request("idEstudio")))
        Dim siteMapInstancia As SiteMapDao
        siteMapInstancia = SiteMapDao.ObtenerInstancia()
        Dim dsHallazgos As DataSet
        dsHallazgos = daohallazgos.ConsultarExistenciadeHallazgos(CInt(Request("idEstudio")), Microsoft.VisualBasic.Left(Request("id"), 6))
        If dsHallazgos.Tables(0).Rows.Count > 0 Then
            siteMapInstancia.ActivarOpcionMenu("04040802", CInt(Request("idEstudio")), True, "0404080201")
        ElseIf dsHallazgos.Tables(0).Rows.Count = 0 Then
            siteMapInstancia.ActivarOpcionMenu("04040802", CInt(Request("idEstudio")), False, "040408020302")
        End If
        Dim daocierreEtapas As New audDaoCierreEtapas
        ' Three of the four combinations have the same effect: stage 7 becomes "EE" and the audit
        ' "EA". Only the case with both sets empty below ends the audit.
        If dsArea2.Tables(0).Rows.Count > 0 And dsarea3.Tables(0).Rows.Count > 0 Then
            daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060602", "0404070101")  'REBOTE ETAPA 6
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), True, "0404070703")


            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040406")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "EE", "040407")
            daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "EA")
        ElseIf dsArea2.Tables(0).Rows.Count = 0 And dsarea3.Tables(0).Rows.Count = 0 Then              'SALTAR A SIGUIENTE OPCION AL CERRAR
            daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060601", "0404060603") 'REBOTE ETAPA 6
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), False, "0404070703")

            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040406")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "NE", "040407")
            daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "TA")
        ElseIf dsArea2.Tables(0).Rows.Count > 0 And dsarea3.Tables(0).Rows.Count = 0 Then                  'tomar a partir de ETAPA 7
            daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060602", "0404070101")  'REBOTE ETAPA 6
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), True, "0404070703")

            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040406")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "EE", "040407")
            daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "EA")

        ElseIf dsArea2.Tables(0).Rows.Count = 0 And dsarea3.Tables(0).Rows.Count > 0 Then
            daoSitioMapaEstados.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404060602", "0404070101")  'REBOTE ETAPA 6
            siteMapInstancia.ActivarOpcionMenu("040407", CInt(Request("idEstudio")), True, "0404070703")

            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040406")
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "EE", "040407")
            daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "EA")

        End If
    End Sub

    ''' <summary>
    ''' Runs when stage 7 closes: it marks stage 7 "T" and the audit "TA" with no conditions, then
    ''' enables or disables the findings menu option depending on whether findings exist.
    ''' </summary>
    Public Sub ValidarEstadosdeEtapa7()

        Dim daohallazgos As New audDaoHallazgos
        Dim dsHallazgos As DataSet

        Dim doasitiomapvalidacionfinetap5 As SiteMapDao
        Dim siteMapInstancia As SiteMapDao
        siteMapInstancia = SiteMapDao.ObtenerInstancia()
        doasitiomapvalidacionfinetap5 = New SiteMapDao
        doasitiomapvalidacionfinetap5.ActualizarEstados(CInt(Request("idEmpresa")), CInt(Request("idEstudio")), "T", "0404070702", "0404070703")
        Dim daocierreEtapas As New audDaoCierreEtapas
        daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", "040407")
        daocierreEtapas.ActualizarEstadoAuditoria(CInt(Request("idEstudio")), "TA")
        dsHallazgos = daohallazgos.ConsultarExistenciadeHallazgos(CInt(Request("idEstudio")), Microsoft.VisualBasic.Left(Request("id"), 6))
        If dsHallazgos.Tables(0).Rows.Count > 0 Then
            siteMapInstancia.ActivarOpcionMenu("04040803", CInt(Request("idEstudio")), True, "0404080301")
        Else
            siteMapInstancia.ActivarOpcionMenu("04040803", CInt(Request("idEstudio")), False, "040408030302")
        End If


    End Sub

    ''' <summary>
    ''' Only the row whose stage id equals the first six characters of the page id shows the
    ''' editable textbox; every other row shows its hours as a read-only label.
    ''' </summary>
    Protected Sub gvListaEtapas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaEtapas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim idEtapa As Label = e.Row.FindControl("lblIdEtapa")
            Dim horasReales As Label = e.Row.FindControl("lblHorasReales")
            Dim txtHorasReales As TextBox = e.Row.FindControl("txtHorasReales")
            If idEtapa.Text = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(Request("id"), 6), 6) Then
                horasReales.Visible = False
                txtHorasReales.Visible = True
            Else
                horasReales.Visible = True
                txtHorasReales.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the per-auditor progress report with the same company, study, user and page id as this
    ''' page.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Response.Redirect("~/Reportes/audEtapa1/AvanceAuditoriaporAuditor.aspx?idEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' Runs the stage 5 closing steps only on the 040405 page, then calls MensajeTerminadaAuditoria
    ''' again because the one run in Page_Load saw the states from before the close.
    ''' </summary>
    Protected Sub btncerrarE5_Click(sender As Object, e As EventArgs) Handles btncerrarE5.Click
        Dim daocierreEtapas As New audDaoCierreEtapas
        Dim MenuPaginas As String

        If Microsoft.VisualBasic.Left(Request("id"), 6) = "040405" Then
            ValidaEstadosyEliminaInfoparaEtapa5()
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", Microsoft.VisualBasic.Left(Request("id"), 6))
            Me.btncerrarE5.Enabled = False
            lblAuditoriaCerrada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaCerradaE5"))
            MensajeTerminadaAuditoria()
        End If

        ' The menu is reloaded even when the id check above fails, so it always reflects the
        ' latest stored states.
        Dim EMaster As EncabezadoAudap
        EMaster = CType(Me.Master, EncabezadoAudap)
        MenuPaginas = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        EMaster.CargarMenu("0404", 8, MenuPaginas, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        EMaster.RutaPagina(Request("id"), MenuPaginas)
    End Sub

    ''' <summary>
    ''' Same pattern as the stage 5 handler, for the 040406 page: set the states, disable the
    ''' button, show the closed message and check for a finished audit.
    ''' </summary>
    Protected Sub btncerrarE6_Click(sender As Object, e As EventArgs) Handles btncerrarE6.Click
        Dim daocierreEtapas As New audDaoCierreEtapas
        Dim MenuPaginas As String

        If Microsoft.VisualBasic.Left(Request("id"), 6) = "040406" Then
            ValidarEstadosdeEtapa6()
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", Microsoft.VisualBasic.Left(Request("id"), 6))
            Me.btncerrarE6.Enabled = False
            lblAuditoriaCerrada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaCerradaE6"))
            MensajeTerminadaAuditoria()
        End If

        Dim EMaster As EncabezadoAudap
        EMaster = CType(Me.Master, EncabezadoAudap)
        MenuPaginas = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        EMaster.CargarMenu("0404", 8, MenuPaginas, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        EMaster.RutaPagina(Request("id"), MenuPaginas)
    End Sub

    ''' <summary>
    ''' Same pattern for the 040407 page; ValidarEstadosdeEtapa7 has already set the audit to "TA",
    ''' so the finished message can appear on this request.
    ''' </summary>
    Protected Sub btncerrarE7_Click(sender As Object, e As EventArgs) Handles btncerrarE7.Click
        Dim daocierreEtapas As New audDaoCierreEtapas
        Dim MenuPaginas As String

        If Microsoft.VisualBasic.Left(Request("id"), 6) = "040407" Then
            ValidarEstadosdeEtapa7()
            daocierreEtapas.ActualizarEstadoEtapas(CInt(Request("idEstudio")), "T", Microsoft.VisualBasic.Left(Request("id"), 6))
            Me.btncerrarE7.Enabled = False
            lblAuditoriaCerrada.Text = String.Format(GetGlobalResourceObject("idioma", "AuditoriaCerradaE7"))
            MensajeTerminadaAuditoria()
        End If

        Dim EMaster As EncabezadoAudap
        EMaster = CType(Me.Master, EncabezadoAudap)
        MenuPaginas = "?idEmpresa=" & Request("IdEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        EMaster.CargarMenu("0404", 8, MenuPaginas, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
        EMaster.RutaPagina(Request("id"), MenuPaginas)
    End Sub
End Class
