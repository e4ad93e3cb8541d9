Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core.Seguridad.Dao
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria.audDaoEstadosPlaneacion
Imports Com.Alvozo.AccesoDatosImpl.audPlaneacionAuditoria
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.audPlanAnualAuditoria
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa

Partial Public Class audListarEmpresas
    Inherits BasePage

#Region "Inicializacion"
    ''' <summary>
    ''' Company id used by the Add and Report buttons. Page_Load fills it from lblIdEmpresa on every
    ''' request, because the first-load block that reads the query string only runs when the request
    ''' is not a postback.
    ''' </summary>
    Private idEmpresa As Integer
    ''' <summary>
    ''' Query string handed to the master page menu and breadcrumb; for example IdEmpresa=5,
    ''' PeriodoFiscal=7, idUsuario=3 gives
    ''' "?idEmpresa=5&amp;moduloplaneacion=2&amp;PeriodoFiscal=7&amp;idUsuario=3". validarEstados
    ''' rebuilds it the same way.
    ''' </summary>
    Private parametros As String

#End Region

#Region "Acceso a Datos"
    ''' <summary>
    ''' On the first request this builds the menu, fills the grid and header labels, and stores the
    ''' company id in a label. On every request it reads that id back, applies the read-only rules
    ''' and runs the step check.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.ucErroresLN.Visible = False
        If Not IsPostBack Then

            '<---------------------------  Menu  -----------------------

            Dim encabezado As EncabezadoAudap = CType(Master, EncabezadoAudap)
            Me.parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            encabezado.CargarMenuPlaneacionAnualExternas("040201", 8, Me.parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            encabezado.RutaPagina("0402010101", Me.parametros)

            '<--------------------------- Fin Proceso  Menu  -------------------------


            'Auditoria
            If Not (IsNothing(Request("IdEmpresa"))) Then
                'llena la grilla
                LlenarEmpresasporAuditar(Request("IdEmpresa"))
                ' The request strings are converted to Integer by the parameter types of these
                ' methods, so a non-numeric IdEmpresa or PeriodoFiscal throws here.
                CargarNombreEmpresa(Request("IdEmpresa"))
                CargarperiodoAnnoFiscal(Request("PeriodoFiscal"))
                ' The label is where the id is kept for later postbacks, which skip this block.
                lblIdEmpresa.Text = Request("IdEmpresa")
                'Esta linea asigna el valor de request id empresa a la variable Empresa
                Me.idEmpresa = lblIdEmpresa.Text
            End If
        End If
        ' The empty check avoids converting "" to Integer, which would throw when the label was
        ' never filled.
        If lblIdEmpresa.Text <> "" Then
            Me.idEmpresa = lblIdEmpresa.Text
        End If

        'Para poner solo lectura
        ValidarPermisosSoloLectura()

        Me.ValidarDatosCompletosporPaso()


    End Sub


    ''' <summary>
    ''' Looks up the session user's profile for this company and the planning state for the fiscal
    ''' period. It sends users with no profile to SinPermisos.aspx. It disables btnGuardar for three
    ''' profiles, or when the planning step is marked finished.
    ''' </summary>
    Public Sub ValidarPermisosSoloLectura()
        Dim daoPermisos As New DaoUsuario
        Dim dsPermisos As DataSet = daoPermisos.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        Dim auditoriaAuditorEstadoDao As New audDaoEstadosPlaneacion
        Dim dsAuditoriaAuditorEstado As DataSet


        dsAuditoriaAuditorEstado = auditoriaAuditorEstadoDao.ConsultarEstadoDeplanExternas(Request("periodoFiscal"), Request("idEmpresa"))
        'Para poner solo lectura

        If dsPermisos.Tables(0).Rows.Count = 0 Then
            ' Response.Redirect with only a URL ends the request, so the Rows(0) read below only
            ' runs when at least one profile row exists.
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Or evaluates all three comparisons. Item returns Object, so each comparison is resolved
        ' at run time against the enum value.
        If dsPermisos.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPermisos.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dsPermisos.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            btnGuardar.Enabled = False
        End If
        'Bloqueo por Pasos Completos de la auditoria
        If dsAuditoriaAuditorEstado.Tables(0).Rows.Count > 0 Then
            ' Both 1 and True are accepted, so the check works whether terminado comes back as a
            ' number or as a boolean.
            If dsAuditoriaAuditorEstado.Tables(0).Rows(0).Item("terminado") = 1 Or dsAuditoriaAuditorEstado.Tables(0).Rows(0).Item("terminado") = True Then
                btnGuardar.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the period as "FechaInicio-FechaFin" taken from the first returned row, so the fiscal
    ''' year is expected to yield at least one row.
    ''' </summary>
    Private Sub CargarperiodoAnnoFiscal(ByVal annoFiscal As Integer)

        Dim planAnualAuditoriaDao As audDaoPlanAnualAuditoria = New audDaoPlanAnualAuditoria()
        Dim dataSetPlanAnualAuditoria As DataSet
        dataSetPlanAnualAuditoria = planAnualAuditoriaDao.ConsultarAnnoFiscal(annoFiscal)
        Me.lblPeriodoPlanAuditoria.Text = dataSetPlanAnualAuditoria.Tables(0).Rows(0).Item("FechaInicio") & "-" & dataSetPlanAnualAuditoria.Tables(0).Rows(0).Item("FechaFin")
    End Sub

    ''' <summary>
    ''' The business service is obtained through LocalizadorServicios. The name comes from the first
    ''' TblEmpresa row of the typed DsEmpresa it returns.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal codigoEmpresa As Integer)
        Dim configuracionEmpresaLN As IaudConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa)
        Dim configuracionEmpresa As DsEmpresa = configuracionEmpresaLN.CargarEmpresa(codigoEmpresa)
        Me.lblNombreEmpresa.Text = configuracionEmpresa.TblEmpresa.Item(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Binds the companies available to audit for this company and period. When there are none, it
    ''' hides the grid and panel and shows the "lblNoExiste" text from the Idioma global resources
    ''' instead.
    ''' </summary>
    Private Sub LlenarEmpresasporAuditar(ByVal idEmpresa As Integer)
        Dim empresaAuditorDao As audDaoEmpresa = New audDaoEmpresa()
        Dim dsEmpresasAuditar As DsEmpresa = empresaAuditorDao.ConsultarEmpresasporAuditar(idEmpresa, Request("PeriodoFiscal"))

        If dsEmpresasAuditar.Tables(0).Rows.Count <= 0 Then
            Me.gvEmpresas.Visible = False
            Me.panelContenido.Visible = False
            Me.lblNoEmpresa.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblNoExiste")))
            Me.lblNoEmpresa.Visible = True
        Else
            Me.panelContenido.Visible = True
            Me.gvEmpresas.DataSource = dsEmpresasAuditar
            Me.gvEmpresas.DataBind()
            Me.gvEmpresas.Visible = True
            Me.lblNoEmpresa.Visible = False
        End If
    End Sub


#End Region

#Region "Controles"
    ''' <summary>
    ''' Only the EDITAR command is handled. Its CommandArgument is converted to Integer and passed
    ''' on as IdEmpresaporAuditar. The catch only handles ExceptionLogicaNegocio, so other errors
    ''' propagate.
    ''' </summary>
    Protected Sub gvEmpresas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvEmpresas.RowCommand

        Dim row As Integer
        Try
            If e.CommandName = "EDITAR" Then
                row = e.CommandArgument
                Me.Response.Redirect("audEditarEmpresa.aspx?IdEmpresaporAuditar=" & row & "&idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
            End If
        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    Protected Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' Uses the field restored from lblIdEmpresa in Page_Load rather than the query string
        ' value.
        Me.Response.Redirect("audEditarEmpresa.aspx?" + "idEmpresa=" & Me.idEmpresa & "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Me.Response.Redirect("~/Reportes/audPlaneacionAuditoria/EmpresasporAuditar.aspx?" + "idEmpresa=" & Me.idEmpresa & "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' lblIdEmpresas holds the company's id in the saved plan, and "0" means it is not in the plan
    ''' yet. Any other value pre-checks the row so the saved selection is visible.
    ''' </summary>
    Protected Sub gvEmpresas_RowDataBound(sender As Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvEmpresas.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            Dim chk As CheckBox = DirectCast(e.Row.FindControl("chkSeleccion"), CheckBox)
            Dim idEmpresa As Label = DirectCast(e.Row.FindControl("lblIdEmpresas"), Label)
            If idEmpresa.Text <> "0" Then
                chk.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works in two passes. First it copies the grid state into a new typed DsEmpresa. Then it
    ''' walks those rows and inserts, deletes or only refreshes states according to the saved id and
    ''' the checkbox.
    ''' </summary>
    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        Dim index As Integer = 0
        Dim dsEmpresas As DsEmpresa = New DsEmpresa
        Dim daoEmpresa As audDaoEmpresa = New audDaoEmpresa()

        For Each row As GridViewRow In gvEmpresas.Rows

            If row.RowType = DataControlRowType.DataRow Then
                Dim chk As CheckBox = DirectCast(row.FindControl("chkSeleccion"), CheckBox)
                Dim idEmpresa As Label = DirectCast(row.FindControl("lblIdEmpresas"), Label)
                Dim idSector As Label = DirectCast(row.FindControl("lblIdSector"), Label)

                ' Rows that are checked now or already saved are kept. An unchecked row with id
                ' "12" is kept with seleccionado False so that it can be deleted later. An
                ' unchecked row with "0" is skipped because there is nothing to change.
                If chk.Checked Or idEmpresa.Text <> "0" Then
                    Dim tblEmpresa As DsEmpresa.TblEmpresaRow = dsEmpresas.TblEmpresa.NewTblEmpresaRow

                    ' The row is added before its fields are set. index counts the rows added so
                    ' far, so Item(index) is always the row just appended.
                    dsEmpresas.TblEmpresa.AddTblEmpresaRow(tblEmpresa)

                    If idEmpresa.Text <> "0" Then
                        dsEmpresas.TblEmpresa.Item(index).empresaSeleccionPlan = idEmpresa.Text
                    Else
                        dsEmpresas.TblEmpresa.Item(index).empresaSeleccionPlan = 0
                    End If

                    ' The second cell's text is the id of the company to audit. It is converted to
                    ' Integer here, and non-numeric text throws.
                    Dim ide As Integer = row.Cells(1).Text
                    dsEmpresas.TblEmpresa.Item(index).idEmpresaSel = ide
                    dsEmpresas.TblEmpresa.Item(index).idSector = idSector.Text.Trim()
                    dsEmpresas.TblEmpresa.Item(index).idEmpresa = Request("idEmpresa")
                    dsEmpresas.TblEmpresa.Item(index).seleccionado = chk.Checked
                    index = index + 1
                End If
            End If
        Next

        Try

            ' Saved id 0 and checked leads to an insert. A saved id that is checked only refreshes
            ' the states. A saved id that is unchecked deletes that plan entry. Saved id 0 with no
            ' check never reaches here because of the filter above.
            For Each empresas As DsEmpresa.TblEmpresaRow In dsEmpresas.TblEmpresa.Rows

                If empresas.empresaSeleccionPlan = 0 Then
                    If empresas.seleccionado Then
                        Dim esGuardado As Integer = daoEmpresa.GuardarEmpresasSeleccionadas(empresas, Request("PeriodoFiscal"))
                        If esGuardado > 0 Then
                            ' States are refreshed only when the DAO reports a positive result for
                            ' the insert.
                            validarEstados()
                        End If
                    End If
                Else
                    If empresas.seleccionado Then
                        validarEstados()
                    End If
                    If empresas.seleccionado = False Then
                        Dim esEliminado As Integer = daoEmpresa.EliminarEmpresasSeleccionadas(Request("idEmpresa"), Request("PeriodoFiscal"), empresas.empresaSeleccionPlan)
                        If esEliminado > 0 Then
                            validarEstados()
                            validarNumeroEmpresasseleccionadasapriorizar()
                        End If
                    End If
                End If
            Next

            ' After all changes, the message labels, step check and grid are refreshed, so the
            ' checkboxes show what was actually saved.
            Me.validarNumeroEmpresasseleccionadasapriorizar()

            Me.ValidarDatosCompletosporPaso()

            LlenarEmpresasporAuditar(Request("IdEmpresa"))

        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            ' Keeps the save button visible after a business error so the user can retry.
            btnGuardar.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Shows lblExito when the report query returns at least one company for this company and
    ''' period. Otherwise it shows the mandatory-selection message. Exactly one of the two labels is
    ''' visible afterwards.
    ''' </summary>
    Public Sub validarNumeroEmpresasseleccionadasapriorizar()
        Dim empresaAuditar As audDaoEmpresa = New audDaoEmpresa()
        Dim dsEmpresaPorAuditar As DataSet = empresaAuditar.ReporteEmpresasAuditadasPorEntidad(Request("idempresa"), Request("periodoFiscal"))

        If dsEmpresaPorAuditar.Tables(0).Rows.Count > 0 Then
            Me.lblExito.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblExito")))
            Me.lblExito.Visible = True
            Me.lblNoSeleccionados.Visible = False
        Else
            Me.lblNoSeleccionados.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblSeleccionempresaPlanObligatoria")))
            Me.lblNoSeleccionados.Visible = True
            Me.lblExito.Visible = False
        End If
    End Sub

    Public Sub ValidarDatosCompletosporPaso()
        Dim empresaAuditar As audDaoEmpresa = New audDaoEmpresa()
        Dim dsEmpresaPorAuditar As DataSet = empresaAuditar.ReporteEmpresasAuditadasPorEntidad(Request("idempresa"), Request("periodoFiscal"))

    End Sub

    ''' <summary>
    ''' Marks the planning state "T" through SiteMapDao. It passes "0402010102" when at least one
    ''' company is selected and "0402010101" when none is, then reloads the master menu and
    ''' breadcrumb so they show the updated state.
    ''' </summary>
    Sub validarEstados()
        Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia
        Dim empresaAuditar As audDaoEmpresa = New audDaoEmpresa()
        Dim dsEmpresaPorAuditar As DataSet = empresaAuditar.ReporteEmpresasAuditadasPorEntidad(Request("idempresa"), Request("periodoFiscal"))

        If dsEmpresaPorAuditar.Tables(0).Rows.Count > 0 Then
            Dim contenEnc As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' This branch runs when the report returned rows; the ElseIf below handles an empty
            ' result.
            daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010102")

            Me.parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            contenEnc.CargarMenuPlaneacionAnualExternas("040201", 8, Me.parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            contenEnc.RutaPagina("0402010101", Me.parametros)

        ElseIf dsEmpresaPorAuditar.Tables(0).Rows.Count = 0 Then

            Dim contenEnc As EncabezadoAudap = CType(Master, EncabezadoAudap)
            ' An empty result passes the other code to the same update call.
            daoSiteMap.ActualizarEstadosPlaneacionAnualExternas(Request("idEmpresa"), Request("PeriodoFiscal"), "T", "040201", "0402010101")

            Me.parametros = "?idEmpresa=" + Request("IdEmpresa") + "&moduloplaneacion=2&PeriodoFiscal=" + Request("PeriodoFiscal") + "&idUsuario=" + Request("idUsuario")
            contenEnc.CargarMenuPlaneacionAnualExternas("040201", 8, Me.parametros, Request("PeriodoFiscal"), Request("IdEmpresa"))
            contenEnc.RutaPagina("0402010101", Me.parametros)
        End If

    End Sub
#End Region
End Class
