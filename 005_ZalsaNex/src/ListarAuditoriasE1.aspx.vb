Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports Com.Alvozo
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Microsoft.VisualBasic
Imports System.Web

''' <summary>
''' Page that lists a company's studies in gvListaEstudios and switches the mvAuditoria MultiView
''' among the consult, edit, load-from-audit-work, pick-a-study and copy views. The company id is
''' kept in lblIdEmpresa.Text and the chosen study in lblIdEstudio.Text. Almost every handler reads
''' these labels back with CInt on later postbacks, so both must hold numeric text before any
''' handler that converts them runs.
''' </summary>
Public Class ListarAuditoriasE1
    Inherits BasePage

    ' En la carga de la página se carga la grilla de la consulta
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim dsTipoAuditoria As DataSet
        ' Setup runs only on the first request. Postbacks keep the bound grids, dropdown and radio
        ' list as they are, and each event handler rebinds only what it changes.
        If Not IsPostBack Then

            btnDuplicar.Enabled = False
            lblFaltaAuditoria.Visible = False
            ' The company id is read once from the query string into a label. All later code
            ' converts it with CInt, so a missing or non-numeric IdEmpresa makes the first load
            ' throw at the CargarMenu or CargarComboProceso call.
            lblIdEmpresa.Text = Request("IdEmpresa")

            Dim Maestra As EncabezadoAudap
            Maestra = CType(Me.Master, EncabezadoAudap)
            ' The same query string, holding company and user, is passed both to the menu and to
            ' the breadcrumb. This lets their links carry the current context.
            Dim QueryString As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")
            Maestra.CargarMenu("00", 0, QueryString, CType(Request("idEstudio"), Integer), CInt(lblIdEmpresa.Text))
            Maestra.RutaPagina("0404", QueryString)

            ' The process dropdown is filled before any study can be edited, because the EDITAR
            ' command later sets its SelectedValue from the stored study.
            CargarComboProceso(CInt(lblIdEmpresa.Text))
            ValidarParametrosDeUsuario()
            ' Binding the study grid raises gvListaEstudios_RowDataBound for each row. That
            ' handler can write stage and audit states to the database, so this call has effects
            ' beyond display.
            LlenarDatosEstudios(CInt(lblIdEmpresa.Text))
            CargarNombreEmpresa(CInt(lblIdEmpresa.Text))

            ' The study-type radio list is bound to audit types. Its value field idTipoAuditoria
            ' is what btnGuardar_Click later stores as idTipoEstudio.
            Dim daoTipoAuditoria As New audConfiguracionAuditoria.audDaoTipoAuditoria()
            dsTipoAuditoria = daoTipoAuditoria.ListarTipoAuditoriaSinSeguimiento("")
            rbtnTipoEstudio.DataSource = dsTipoAuditoria
            rbtnTipoEstudio.DataTextField = "nombreAuditoria"
            rbtnTipoEstudio.DataValueField = "idTipoAuditoria"
            rbtnTipoEstudio.DataBind()

            ' These run after the grid and controls are set up, and they can only disable or
            ' recolor buttons. ValidarSihayLicencia's return value is not used here; only its side
            ' effect on btnAgregarEstudio counts.
            Permisos()
            ActivarBotonRecordatorios()
            ValidarSihayLicencia()

        End If

    End Sub
    Private Sub ValidarsiExistenPendienteE8()

    End Sub
    'metodo que valida si es empresa demo o no
    Function ValidarSihayLicencia() As Integer
        ' Returns 1 and disables btnAgregarEstudio when the page's company matches the demo
        ' company; otherwise it returns 0 and leaves the button alone.
        Dim existe As Integer = 0
        Dim validaLicencia As New audEjecutarAuditoria.audValidaDemo

        Dim dsValidaLicencia As DataSet = validaLicencia.ConsultarSiExisteLicencia("")

        ' The demo-company lookup is made only when the license query returns two or more rows.
        ' With zero or one row, the method returns 0 at once.
        If dsValidaLicencia.Tables(0).Rows.Count > 1 Then

            Dim dsExisteEmpresaDemo As DataSet = validaLicencia.ConsultarEmpresaDemo("")

            ' Only the first row of the demo query is compared. The comparison is late-bound,
            ' between the column value and the raw IdEmpresa query string.
            If dsExisteEmpresaDemo.Tables(0).Rows(0)("idEmpresa") = Request("idEmpresa") Then
                Me.btnAgregarEstudio.Enabled = False
                existe = existe + 1
            End If
        End If
        Return existe

    End Function

    ''' <summary>
    ''' Disables every create, copy and save button for restricted profiles. It only ever sets
    ''' Enabled to False, so calling it again after paging gives the same result and never turns a
    ''' button back on.
    ''' </summary>
    Private Sub Permisos()
        Dim daoUsuario As New ConfiguracionEmpresa.DaoUsuario()
        ' The profile is looked up per user and company through PerfilUsuario. LlenarDatosEstudios
        ' instead filters by the profile stored in the session, so the two can differ.
        Dim ds As DataSet = daoUsuario.PerfilUsuario(CType(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Integer), CType(Me.lblIdEmpresa.Text, Integer), 0)

        ' Only the first profile row counts. The query is expected to return at least one row for
        ' a user who reaches this page.
        Dim idPerfil = ds.Tables(0).Rows(0)("idPerfil")

        ' Matches the Consultor, Lider_del_equipo and Gestor_de_empresa enum members plus the raw
        ' values 6 and 17. Any other profile keeps the buttons as they were.
        If idPerfil = Sesion.perfilEnum.Consultor OrElse idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 OrElse idPerfil = 17 Then
            Me.btnAgregarEstudio.Enabled = False
            Me.btnAdicionaEstudio.Enabled = False
            Me.btnCargar.Enabled = False
            Me.btnAdicionarOtro.Enabled = False
            Me.btnCopiar.Enabled = False
            Me.btnDuplicar.Enabled = False
            Me.btnGuardar.Enabled = False
            Me.btnInsertar.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Shows the company name. When EmpresaEjemplo returns a positive value, the name is followed
    ''' by "-" and the localized lblEjemplo text.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim servicioConfiguracion As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa
        Dim daoEmpresa As New ConfiguracionEmpresa.DaoEmpresa()
        Dim dsOrden As LogicaNegocio.DsEmpresa
        Dim IdEjemplo As Integer

        servicioConfiguracion = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa),  _
                 Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)

        dsOrden = servicioConfiguracion.CargarEmpresa(IdEmpresa)
        IdEjemplo = daoEmpresa.EmpresaEjemplo(IdEmpresa)

        If (IdEjemplo > 0) Then
            ' String.Format with no arguments returns the resource text unchanged, as long as that
            ' text holds no brace placeholders.
            Me.lblNombreEmpresa.Text = dsOrden.TblEmpresa.Item(0).nombreEmpresa & "-" & String.Format(CStr(GetGlobalResourceObject("Idioma", "lblEjemplo")))
        Else
            Me.lblNombreEmpresa.Text = dsOrden.TblEmpresa.Item(0).nombreEmpresa
        End If

    End Sub

    ''' <summary>
    ''' Chooses which studies the grid shows, based on the session profile. It then either binds
    ''' them or hides the grid and shows the localized "does not exist" message.
    ''' </summary>
    Private Sub LlenarDatosEstudios(ByVal idEmpresa As Integer)
        Dim servicioE1 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        Dim dsEstudios As Com.Alvozo.LogicaNegocio.DsEstudio
        Dim objSesion As Sesion

        servicioE1 = CType(LocalizadorServicios.ObtenerServicio( _
            LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        objSesion = Session(WebCambios.DATOS_SESION)

        ' Profile 17 and Consultor see only studies tied to their user id. Every other profile,
        ' including those in the explicit case, gets the company's full list from
        ' ConsultarEstudios.
        Select Case objSesion.IdPerfil
            Case 17
                ' The per-user query takes the company from the IdEmpresa query string, while the
                ' company-wide query uses the idEmpresa parameter.
                dsEstudios = servicioE1.ConsultarEstudiosPorUsuario(objSesion.IdUsuario, Request("idEmpresa"))
            Case Sesion.perfilEnum.Consultor
                dsEstudios = servicioE1.ConsultarEstudiosPorUsuario(objSesion.IdUsuario, Request("idEmpresa"))
            Case Sesion.perfilEnum.Gestor_de_empresa, 16, Sesion.perfilEnum.Lider_del_equipo
                dsEstudios = servicioE1.ConsultarEstudios(idEmpresa)
            Case Else
                dsEstudios = servicioE1.ConsultarEstudios(idEmpresa)
        End Select


        ' With zero rows the grid is hidden rather than bound empty, so lblNoEstudio is the only
        ' feedback shown.
        If (dsEstudios.Tables(0).Rows.Count <= 0) Then
            Me.gvListaEstudios.Visible = False
            Me.lblNoEstudio.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
            Me.lblNoEstudio.Visible = True
        Else
            Me.gvListaEstudios.DataSource = dsEstudios
            Me.gvListaEstudios.DataBind()
            Me.gvListaEstudios.Visible = True
            Me.lblNoEstudio.Visible = False
        End If
        ' The report button is enabled only when at least one study came back. For example, 0 rows
        ' gives Enabled False.
        Me.btnReporte.Enabled = dsEstudios.Tables(0).Rows.Count > 0
    End Sub

    ''' <summary>
    ''' Handles only the "EDITAR" command. Its CommandArgument is the study id, which is kept in
    ''' lblIdEstudio so a later btnGuardar_Click updates this study instead of creating a new one.
    ''' </summary>
    Protected Sub gvListaEstudios_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles gvListaEstudios.RowCommand
        Dim servicioE1 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
                     CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim objSesion As Sesion = Session(WebCambios.DATOS_SESION)

        Try
            Select Case e.CommandName
                Case "EDITAR"
                    Me.lblIdEstudio.Text = CStr(e.CommandArgument)

                    Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio
                    dsEstudio = servicioE1.CargarEstudio(CInt(e.CommandArgument))

                    ' The type is copied into lblIdTipoEstudio and into the radio list. If the
                    ' stored type is not among the bound audit types, setting SelectedValue raises
                    ' an error outside the business-exception catch.
                    Me.lblIdTipoEstudio.Text = dsEstudio.TblEstudio(0).idTipoEstudio
                    Me.rbtnTipoEstudio.SelectedValue = dsEstudio.TblEstudio(0).idTipoEstudio
                    Me.txtEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio

                    ' A study with no process shows the dropdown's first item. Otherwise the
                    ' stored idProcesoEmpresa must exist among the company's processes loaded in
                    ' Page_Load.
                    If dsEstudio.TblEstudio(0).IsidProcesoEmpresaNull Then
                        Me.drpTipoProceso.SelectedIndex = 0
                    Else
                        Me.drpTipoProceso.SelectedValue = dsEstudio.TblEstudio(0).idProcesoEmpresa
                    End If
                    ' The copy, duplicate and load-from-audit buttons are disabled while an
                    ' existing study is being edited. Because of this, btnCopiar_Click later keeps
                    ' btnCopia off and shows lblNoHayAuditoria.
                    Me.btnCopia.Enabled = False
                    Me.btnDuplicar.Enabled = False
                    Me.btnCargar.Enabled = False
                    Me.btnCopiar.Enabled = False

                    Dim daoObjetivo As New audEjecutarAuditoria.audDaoObjetivosAuditoria()
                    Dim dsObjetivo As DataSet = daoObjetivo.CargarObjetivosAuditoriaSeleccionados(Me.lblIdEmpresa.Text, e.CommandArgument)
                    ' The study type is locked once the study has selected audit objectives. For
                    ' example, 3 objective rows give Enabled False, and 0 rows leave the type
                    ' editable.
                    rbtnTipoEstudio.Enabled = dsObjetivo.Tables(0).Rows.Count = 0

                    Me.mvAuditoria.SetActiveView(vwEdicion)
            End Select
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            Me.lblNoEstudio.Text = ex.Message
            Me.lblNoEstudio.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the page of studies using the same profile rule as LlenarDatosEstudios: profile 17
    ''' and Consultor get their own studies, everyone else gets the company's.
    ''' </summary>
    Protected Sub gvListaEstudios_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvListaEstudios.PageIndexChanging
        Dim servicioE1 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
                    CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim objSesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim dsEstudios As Com.Alvozo.LogicaNegocio.DsEstudio = If(objSesion.IdPerfil = 17 OrElse objSesion.IdPerfil = Sesion.perfilEnum.Consultor, servicioE1.ConsultarEstudiosPorUsuario(objSesion.IdUsuario, Request("idEmpresa")), servicioE1.ConsultarEstudios(CInt(Me.lblIdEmpresa.Text)))

        ' PageIndex is set before either rebind, so both the plain list and a repeated search land
        ' on the requested page.
        Me.gvListaEstudios.PageIndex = e.NewPageIndex
        ' When a search criterion and mode are both set, the search is run again so paging stays
        ' within the filtered result rather than jumping back to the full list.
        If txtCriterio.Text <> "" AndAlso rblCriterio.SelectedValue <> "" Then
            btnBuscar_Click(sender, EventArgs.Empty)
        Else
            Me.gvListaEstudios.DataSource = dsEstudios
            Me.gvListaEstudios.DataBind()
        End If
        ' Re-applied after rebinding so restricted profiles keep their disabled buttons.
        Permisos()
    End Sub

    ''' <summary>
    ''' Searches by exact study id when the mode is "codigo" or by name when it is "descripcion".
    ''' With no mode selected, nothing changes.
    ''' </summary>
    Protected Sub btnBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim servicioE1 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
                 CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        If Me.rblCriterio.SelectedValue = "codigo" Then
            Dim criterio As Integer

            ' Non-numeric input shows lblCodigoNoValido and leaves the grid visible with its
            ' previous content, without querying.
            If Integer.TryParse(Me.txtCriterio.Text, criterio) Then
                criterio = CInt(Me.txtCriterio.Text)
                Dim dsEstudios As Com.Alvozo.LogicaNegocio.DsEstudio = servicioE1.CargarEstudio(criterio)
                Dim objSesion As Sesion = Session(WebCambios.DATOS_SESION)
                ' A study found by id is discarded if it belongs to another company, or if the
                ' profile is 17 or Consultor and the id is not among that user's studies. For
                ' example, criterio 42 owned by company 7 while lblIdEmpresa is 5 clears the
                ' result, and the "does not exist" message follows.
                If dsEstudios.Tables(0).Rows.Count > 0 AndAlso (dsEstudios.TblEstudio(0).idEmpresa <> CInt(Me.lblIdEmpresa.Text) OrElse ((objSesion.IdPerfil = 17 OrElse objSesion.IdPerfil = Sesion.perfilEnum.Consultor) AndAlso servicioE1.ConsultarEstudiosPorUsuario(objSesion.IdUsuario, Request("idEmpresa")).Tables(0).Select("idEstudio = " & criterio).Length = 0)) Then
                    ' DataSet.Clear removes the rows from all tables, so the row-count test below
                    ' treats a hidden study exactly like one that was not found.
                    dsEstudios.Clear()
                End If

                If dsEstudios.Tables(0).Rows.Count <= 0 Then
                    Me.gvListaEstudios.Visible = False
                    Me.lblNoEstudio.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                    Me.lblNoEstudio.Visible = True

                Else
                    Me.gvListaEstudios.DataSource = dsEstudios
                    Me.gvListaEstudios.DataBind()
                    Me.gvListaEstudios.Visible = True
                    Me.lblNoEstudio.Visible = False
                    Me.lblCodigoNoValido.Visible = False
                End If
            Else
                Me.lblCodigoNoValido.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblValCodigoNoValido")))
                Me.lblCodigoNoValido.Visible = True

                Me.gvListaEstudios.Visible = True

            End If
        Else
            ' The name search filters only by company. Unlike the id search, it applies no
            ' per-user restriction for profile 17 or Consultor.
            If Me.rblCriterio.SelectedValue = "descripcion" Then
                Dim criterio As String
                criterio = Me.txtCriterio.Text
                Dim dsEstudios As Com.Alvozo.LogicaNegocio.DsEstudio = servicioE1.BuscarEstudioPorNombre(CInt(Me.lblIdEmpresa.Text), criterio)

                If dsEstudios.Tables(0).Rows.Count <= 0 Then
                    Me.gvListaEstudios.Visible = False
                    Me.lblCodigoNoValido.Visible = False
                    Me.lblNoEstudio.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblNoExiste")))
                    Me.lblNoEstudio.Visible = True

                Else
                    Me.gvListaEstudios.DataSource = dsEstudios
                    Me.gvListaEstudios.DataBind()
                    Me.gvListaEstudios.Visible = True
                    Me.lblNoEstudio.Visible = False
                    Me.lblCodigoNoValido.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the add and "add another" buttons. It resets the edit form to a new study; the
    ''' empty lblIdEstudio is what makes btnGuardar_Click save with idEstudio 0.
    ''' </summary>
    Protected Sub btnAgregarEstudio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarEstudio.Click, btnAdicionarOtro.Click
        Me.rbtnTipoEstudio.SelectedIndex = -1
        Me.txtEstudio.Text = ""
        Me.drpTipoProceso.SelectedIndex = 0
        Me.lblIdEstudio.Text = ""
        Me.btnGuardar.Visible = True
        Me.btnAdicionarOtro.Visible = False
        ' Copying and loading from audit work are offered only for a new study; EDITAR disables
        ' them for existing ones.
        Me.btnCopia.Enabled = True
        Me.btnDuplicar.Enabled = False
        Me.btnCargar.Enabled = True
        Me.btnCopiar.Enabled = True
        Me.lblNoEstudio.Visible = False
        mvAuditoria.SetActiveView(Me.vwEdicion)
    End Sub

    ''' <summary>
    ''' Passes the company from the label and the user from the current query string to the report
    ''' page.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteEstudios.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & _
         "&idUsuario=" & Request("idUsuario"))
    End Sub

    ''' <summary>
    ''' For session profiles 3 and 4, hides the search controls together with the report and add
    ''' buttons. This hides them rather than disabling them, so they are not rendered at all.
    ''' </summary>
    Private Sub ValidarParametrosDeUsuario()

        Dim ObjSesion As Sesion
        ObjSesion = CType(Session(WebCambios.DATOS_SESION), Sesion)

        If ObjSesion.IdPerfil = 3 Or _
           ObjSesion.IdPerfil = 4 Then
            ' Any exception while hiding controls is swallowed, so the page still loads with
            ' whatever was hidden up to that point.
            Try
                Me.lblBuscar.Visible = False
                Me.rblCriterio.Visible = False
                Me.lblSeleccionCriterio.Visible = False
                Me.txtCriterio.Visible = False
                Me.btnBuscar.Visible = False

                Me.btnReporte.Visible = False
                Me.btnAgregarEstudio.Visible = False

            Catch ecptn As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Runs for every row each time gvListaEstudios is bound, including paging and searches. For a
    ''' data row whose EstadoE5 is null, it writes initial stage states and then re-derives them.
    ''' </summary>
    Protected Sub gvListaEstudios_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvListaEstudios.RowDataBound
        Dim imbEliminar As LinkButton = CType(e.Row.FindControl("lnkEliminar"), LinkButton)
        Dim lnkEditar As LinkButton = CType(e.Row.FindControl("lnkEditar"), LinkButton)
        Dim objSesion As Sesion = Session(WebCambios.DATOS_SESION)

        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim daoCierre As New audEjecutarAuditoria.audDaoCierreEtapas
            Dim dsEstadoE5 As DataSet = daoCierre.ConsultarEstadoEtapa(e.Row.DataItem("idEstudio"))
            ' ConsultarEstadoEtapa must return at least one row per study, since Rows(0) is read
            ' directly. Only a null EstadoE5 triggers the writes, so rows already holding a state
            ' are left alone on later binds.
            If dsEstadoE5.Tables(0).Rows(0)("EstadoE5") Is DBNull.Value Then

                ' Stages "040405", "040406" and "040407" are all set to "PI" first.
                ' ValidaEstadosyEliminaInfoparaEtapa5 below can then overwrite them based on
                ' recorded progress.
                daoCierre.ActualizarEstadoEtapas(e.Row.DataItem("idEstudio"), "PI", "040405")
                daoCierre.ActualizarEstadoEtapas(e.Row.DataItem("idEstudio"), "PI", "040406")
                daoCierre.ActualizarEstadoEtapas(e.Row.DataItem("idEstudio"), "PI", "040407")

                Dim daoSeguimiento As New audEjecutarAuditoria.audDaoObjetivosAuditoria
                Dim dsObjetivos As DataSet = daoSeguimiento.CargarObjetivosAuditoriaSeleccionados(Request("idEmpresa"), e.Row.DataItem("idEstudio"))
                ' The audit state depends on whether objectives are selected: one or more rows
                ' give "EA", zero rows give "IA". The two conditions cover every count.
                If dsObjetivos.Tables(0).Rows.Count > 0 Then
                    daoCierre.ActualizarEstadoAuditoria(e.Row.DataItem("idEstudio"), "EA")
                ElseIf dsObjetivos.Tables(0).Rows.Count = 0 Then
                    daoCierre.ActualizarEstadoAuditoria(e.Row.DataItem("idEstudio"), "IA")
                End If

                ValidaEstadosyEliminaInfoparaEtapa5(e.Row.DataItem("idEstudio"))


            End If
        End If

    End Sub


    ''' <summary>
    ''' ASP.NET raises SelectedIndexChanging first, which stores the study id in lblIdStudio's label
    ''' lblIdEstudio. This handler then rebuilds the master menu for that study with code "0404" and
    ''' level 6.
    ''' </summary>
    Protected Sub gvListaEstudios_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvListaEstudios.SelectedIndexChanged

        Dim Maestra As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
        Dim QueryString As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Me.lblIdEstudio.Text
        Maestra.CargarMenu("0404", 6, QueryString, CType(Me.lblIdEstudio.Text, Integer), CInt(Me.lblIdEmpresa.Text))

    End Sub

    Private Sub gvListaEstudios_SelectedIndexChanging(ByVal sender As Object, ByVal e As GridViewSelectEventArgs) Handles gvListaEstudios.SelectedIndexChanging
        ' The study id is taken from the text of the selected row's second cell, so the grid's
        ' column order must keep the id in cell 1.
        Me.lblIdEstudio.Text = Me.gvListaEstudios.Rows(e.NewSelectedIndex).Cells(1).Text
    End Sub

    ''' <summary>
    ''' Fills the process dropdown, using descripcionProceso as text and idProcesoEmpresa as value,
    ''' with the column names taken from the typed dataset.
    ''' </summary>
    Private Sub CargarComboProceso(ByVal idEmpresa As Integer)
        Dim servicioEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
                    CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa)

        Dim dsProcesosEmpresa As LogicaNegocio.DsProcesoEmpresa = servicioEmpresa.ConsultarProcesosPorEmpresa(idEmpresa)
        Me.drpTipoProceso.DataSource = dsProcesosEmpresa
        Me.drpTipoProceso.DataTextField = dsProcesosEmpresa.TblProcesoEmpresa.descripcionProcesoColumn.ColumnName
        Me.drpTipoProceso.DataValueField = dsProcesosEmpresa.TblProcesoEmpresa.idProcesoEmpresaColumn.ColumnName
        Me.drpTipoProceso.DataBind()
        ' The extra entry is added after DataBind because DataBind replaces the item list, which
        ' would drop an entry added earlier.
        WebCambios.adicionaVacioADropDownSeleccione(Me.drpTipoProceso)
    End Sub

    ''' <summary>
    ''' Builds a one-row DsEstudio from the edit form and saves it. For a study with no existing
    ''' audit-study link, it also records that link and sets initial site map states.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click
        Dim dsEstudio As New Com.Alvozo.LogicaNegocio.DsEstudio()

        dsEstudio.TblEstudio.AddTblEstudioRow(dsEstudio.TblEstudio.NewTblEstudioRow())

        ' An empty lblIdEstudio means a new study and sends idEstudio 0; otherwise the edited
        ' study's id is sent.
        If Me.lblIdEstudio.Text <> "" Then
            dsEstudio.TblEstudio(0).idEstudio = CType(Me.lblIdEstudio.Text, Integer)
        Else
            dsEstudio.TblEstudio(0).idEstudio = 0
        End If
        dsEstudio.TblEstudio(0).idEmpresa = CType(Me.lblIdEmpresa.Text, Integer)
        dsEstudio.TblEstudio(0).nombreEstudio = Me.txtEstudio.Text

        ' An unselected type or process is stored as 0 rather than left null in the typed row.
        If Me.rbtnTipoEstudio.SelectedValue <> "" Then
            dsEstudio.TblEstudio.Item(0).idTipoEstudio = CType(Me.rbtnTipoEstudio.SelectedValue, Integer)
        Else
            dsEstudio.TblEstudio(0).idTipoEstudio = 0
        End If

        If Me.drpTipoProceso.SelectedValue <> "" Then
            dsEstudio.TblEstudio.Item(0).idProcesoEmpresa = CType(Me.drpTipoProceso.SelectedValue, Integer)
        Else
            dsEstudio.TblEstudio(0).idProcesoEmpresa = 0
        End If

        Dim servicioE1 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
             CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Try
            servicioE1.GuardarEstudio(dsEstudio)
            ' After saving, a positive id found in the row is copied to lblIdEstudio, so pressing
            ' save again updates the same study.
            If dsEstudio.TblEstudio(0).idEstudio > 0 Then
                Me.lblIdEstudio.Text = dsEstudio.TblEstudio(0).idEstudio

            End If
            Dim daoEstudio As New SistemaGestionRiesgos.DaoAuditoriaEstudio
            ' The link record and site map states are created only the first time. ExisteEstudio
            ' and the CInt calls below expect lblIdEstudio to hold the saved id at this point.
            If Not daoEstudio.ExisteEstudio(CInt(Me.lblIdEmpresa.Text), Me.lblIdEstudio.Text) Then
                daoEstudio.InsertarAuditoriaEstudio(dsEstudio.TblEstudio(0).idEmpresa, "C", dsEstudio.TblEstudio(0).idEstudio, "", "")
                Dim daoSiteMap As New Core.Seguridad.Dao.SiteMapDao
                ' Site map state "I" is set for "00"/"00" and "T" for "0404"/"0404010101", for
                ' this company and study.
                daoSiteMap.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "I", "00", "00")
                daoSiteMap.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "0404", "0404010101")
            End If

            Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
            Me.lblNoEstudio.Visible = False
            Me.lblExito.Visible = True
            Me.btnGuardar.Visible = False
            Me.btnAdicionarOtro.Visible = True
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            Me.lblExito.Text = ex.Message
            Me.lblExito.Visible = True
            Me.btnGuardar.Visible = True
            Me.btnAdicionarOtro.Visible = False
        End Try

    End Sub

    Protected Sub btnMantenimientoProceso_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMantenimientoProceso.Click
        Response.Redirect("../configuracion/ListarProcesos.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text & _
            "&idUsuario=" & Request("idUsuario") & "&mod=ar")
    End Sub


    ''' <summary>
    ''' Lists the company's current audit work in gvTrabajoAuditoria for picking. Insert is enabled
    ''' only when at least one row exists, and the empty-list label shows only when there are none.
    ''' </summary>
    Protected Sub btnCargar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCargar.Click
        Dim daoTrabajoAuditoria As New audPlaneacionAuditoria.audDaoTrabajoAuditoria()
        Dim dsTrabajoAuditoria As DataSet = daoTrabajoAuditoria.ConsultaAuditoriaVigente(Me.lblIdEmpresa.Text)

        Me.lblTrabajoAuditoria.Visible = dsTrabajoAuditoria.Tables(0).Rows.Count = 0
        Me.gvTrabajoAuditoria.DataSource = dsTrabajoAuditoria
        Me.gvTrabajoAuditoria.DataBind()

        Me.btnInsertar.Enabled = dsTrabajoAuditoria.Tables(0).Rows.Count > 0

        mvAuditoria.SetActiveView(Me.vwTrabajo)
    End Sub
    'Inserta la auditoría seleccionada en Estudio siempre y cuando no exista
    Private Sub InsertarAuditoria(ByVal Estudio As Com.Alvozo.LogicaNegocio.DsEstudio, ByVal idAuditoria As Integer, ByVal ano As Integer)
        'Busca si existe en Estudio, Insert de Estudio y en audAuditoriaEstudio con estado = R
        Dim daoAuditoriaEstudio As New SistemaGestionRiesgos.DaoAuditoriaEstudio
        ' Looks for an existing study for this company, audit and year. Only when none exists does
        ' it create the study, the "R" link, the risk categories and the menu states; otherwise it
        ' shows lblExisteAuditoria.
        Dim dsEstudio As DataSet = daoAuditoriaEstudio.ConsultarAuditoriaEstudio(Me.lblIdEmpresa.Text, "", idAuditoria, ano)
        If dsEstudio.Tables(0).Rows.Count = 0 Then
            Try
                Dim servicioE1 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
             CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
                servicioE1.GuardarEstudio(Estudio)
                ' The new study id is read back from the same row object passed to GuardarEstudio.
                ' Every step below uses it through lblIdEstudio.
                Me.lblIdEstudio.Text = Estudio.TblEstudio(0).idEstudio
                daoAuditoriaEstudio.InsertarAuditoriaEstudio(CInt(Me.lblIdEmpresa.Text), "R", Me.lblIdEstudio.Text, idAuditoria, ano)
                'Inserta las categorias de riesgo
                Dim objSesion As Sesion
                objSesion = CType(Session(WebCambios.DATOS_SESION), Sesion)

                ' Risk categories are copied from the audit for this study, recorded under the
                ' session user.
                daoAuditoriaEstudio.InsertarCategoriaRiesgoDesdeAuditoria(CInt(Me.lblIdEstudio.Text), objSesion.IdUsuario, Me.lblIdEmpresa.Text, ano, idAuditoria)

                daoAuditoriaEstudio.MarcarCuatroCategorias(CInt(Me.lblIdEstudio.Text))

                Dim daoSiteMap As New Core.Seguridad.Dao.SiteMapDao
                daoSiteMap.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "I", "00", "00")
                ' This path sets "T" on "040401"/"0404010101", where btnGuardar_Click uses
                ' "0404"/"0404010101". It also deactivates menu options "04040301" and "04040302"
                ' for the new study.
                daoSiteMap.ActualizarEstados(CInt(Me.lblIdEmpresa.Text), CInt(Me.lblIdEstudio.Text), "T", "040401", "0404010101")

                daoSiteMap.ActivarOpcionMenu("04040301", CInt(Me.lblIdEstudio.Text), False, "")
                daoSiteMap.ActivarOpcionMenu("04040302", CInt(Me.lblIdEstudio.Text), False, "")

                Me.lblExito.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExito")))
                Me.lblExito.Visible = True
                Me.btnGuardar.Visible = False
                Me.btnAdicionarOtro.Visible = True
            Catch ex As LogicaNegocio.ExceptionLogicaNegocio
                Me.btnGuardar.Visible = True
                Me.btnAdicionarOtro.Visible = False
            End Try
        Else
            Me.lblNoEstudio.Text = String.Format(CStr(GetGlobalResourceObject("Idioma", "lblExisteAuditoria")))
            Me.lblNoEstudio.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Creates one study per checked audit-work row. It reuses a single one-row DsEstudio and
    ''' matches each grid row to the freshly queried data by idTrabajoAuditoria.
    ''' </summary>
    Private Sub btnInsertar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsertar.Click
        Dim daoTrabajoAuditoria As New audPlaneacionAuditoria.audDaoTrabajoAuditoria()
        ' The data is queried again because the grid keeps only rendered cell text. Fields such as
        ' idProcesoEmpresa and idTipoAuditoria come from these rows.
        Dim dsTrabajoAuditoria As DataSet = daoTrabajoAuditoria.ConsultaAuditoriaVigente(Me.lblIdEmpresa.Text)

        Dim Estudio As New Com.Alvozo.LogicaNegocio.DsEstudio()

        Estudio.TblEstudio.AddTblEstudioRow(Estudio.TblEstudio.NewTblEstudioRow())
        Me.lblFaltaAuditoria.Visible = False
        Dim algunChecked As Boolean = False
        For Each Row As GridViewRow In Me.gvTrabajoAuditoria.Rows
            If Row.RowType = DataControlRowType.DataRow Then
                If CType(Row.FindControl("chkElegir"), CheckBox).Checked Then
                    algunChecked = True
                    For Each dr As DataRow In dsTrabajoAuditoria.Tables(0).Rows
                        ' Cell 2 must hold the idTrabajoAuditoria shown in the grid. The
                        ' comparison is late-bound, between the cell text and the column value.
                        If Row.Cells(2).Text = dr("idTrabajoAuditoria") Then
                            ' The id is reset to 0 on every match because the previous
                            ' InsertarAuditoria call left a saved id in this shared row. Without
                            ' the reset, the next checked row would be sent with that earlier id.
                            Estudio.TblEstudio(0).idEstudio = 0
                            Estudio.TblEstudio(0).idEmpresa = CInt(Me.lblIdEmpresa.Text)
                            If Not IsDBNull(dr("idProcesoEmpresa")) Then
                                Estudio.TblEstudio(0).idProcesoEmpresa = CInt(CType(dr("idProcesoEmpresa"), Integer))
                            Else
                                Estudio.TblEstudio(0).idProcesoEmpresa = 0
                            End If

                            Estudio.TblEstudio(0).idTipoEstudio = CInt(CType(dr("idTipoAuditoria"), Integer))
                            ' The study name is the audit work name, an underscore and cell 1,
                            ' which is also passed as the year. For example, "Inventario" with
                            ' cell 1 "5" gives "Inventario_5" and ano 5.
                            Estudio.TblEstudio(0).nombreEstudio = CType(dr("nombreTrabajoAuditoria") & "_" & Row.Cells(1).Text, String)
                            Estudio.TblEstudio(0).idTipoMacroproceso = 0
                            Me.InsertarAuditoria(Estudio, CInt(dr("idTrabajoAuditoria")), CInt(Row.Cells(1).Text))
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
        ' When anything was checked, the list is reloaded and the consult view shown. With nothing
        ' checked, the user stays on the work view with lblFaltaAuditoria visible.
        If algunChecked Then
            Me.lblExito.Visible = False
            Me.LlenarDatosEstudios(CInt(Me.lblIdEmpresa.Text))
            Me.mvAuditoria.SetActiveView(Me.vwConsulta)
        Else
            Me.lblFaltaAuditoria.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Shows the company's studies in gvEstudio so one can be turned into an audit by
    ''' btnAdicionaEstudio_Click.
    ''' </summary>
    Private Sub btnDuplicar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDuplicar.Click
        Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio
        Dim dsEstudio As DataSet = daoEstudio.ListarEstudioAuditoria(Me.lblIdEmpresa.Text)
        Me.gvEstudio.DataSource = dsEstudio
        Me.gvEstudio.DataBind()
        Me.mvAuditoria.SetActiveView(vwEstudio)
    End Sub

    Protected Sub btnAdicionaEstudio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdicionaEstudio.Click
        ' Acts only when the grid has rows and one is selected. The selected row's cell 1 text is
        ' passed as the source identifier.
        If Me.gvEstudio.Rows.Count > 0 AndAlso Me.gvEstudio.SelectedIndex >= 0 Then
            Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio
            daoEstudio.CrearAuditoriaDesdeEstudio(Me.gvEstudio.SelectedRow.Cells(1).Text)
            Me.lblExito.Visible = False
            Me.LlenarDatosEstudios(CInt(Me.lblIdEmpresa.Text))
            Me.mvAuditoria.SetActiveView(vwConsulta)
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the study picker on the requested page and re-applies the profile restrictions.
    ''' </summary>
    Private Sub gvEstudio_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvEstudio.PageIndexChanging
        Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio
        Dim dsEstudio As DataSet = daoEstudio.ListarEstudioAuditoria(Me.lblIdEmpresa.Text)

        Me.gvEstudio.PageIndex = e.NewPageIndex
        Me.gvEstudio.DataSource = dsEstudio
        Me.gvEstudio.DataBind()
        Permisos()
    End Sub

    ''' <summary>
    ''' Looks up similar audits for copying. It needs a type, a process and a non-blank name; if any
    ''' is missing it returns silently without changing the view.
    ''' </summary>
    Protected Sub btnCopiar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopiar.Click
        If Me.rbtnTipoEstudio.SelectedValue = "" Or _
            Me.drpTipoProceso.SelectedValue = "" Or Me.txtEstudio.Text.Trim = "" Then
            Exit Sub
        End If
        Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio()
        Dim dsEstudios As DataSet = daoEstudio.ConsultarAuditoriaSimilar(Me.lblIdEmpresa.Text, CInt(Me.rbtnTipoEstudio.SelectedValue), Me.drpTipoProceso.SelectedValue)
        Me.gvCopia.DataSource = dsEstudios
        Me.gvCopia.DataBind()
        ' btnCopia can only be turned off here, never on. A new study, enabled by
        ' btnAgregarEstudio_Click, is disabled when no similar audit exists, while one opened via
        ' EDITAR stays disabled.
        If Me.btnCopia.Enabled Then
            Me.btnCopia.Enabled = Me.gvCopia.Rows.Count > 0
        End If
        ' The "no audit" label is the opposite of btnCopia's state, so it also shows when copying
        ' is blocked for an edited study.
        Me.lblNoHayAuditoria.Visible = Not Me.btnCopia.Enabled
        Me.txtNuevoNombre.Text = ""
        Me.mvAuditoria.SetActiveView(Me.vwCopia)
    End Sub

    ''' <summary>
    ''' Re-runs the similar-audit query with the current type and process. CInt on the radio value
    ''' expects the selections checked in btnCopiar_Click to still be set.
    ''' </summary>
    Private Sub gvCopia_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles gvCopia.PageIndexChanging
        Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio()
        Dim dsEstudios As DataSet = daoEstudio.ConsultarAuditoriaSimilar(Me.lblIdEmpresa.Text, CInt(Me.rbtnTipoEstudio.SelectedValue), Me.drpTipoProceso.SelectedValue)

        Me.gvCopia.PageIndex = e.NewPageIndex
        Me.gvCopia.DataSource = dsEstudios
        Me.gvCopia.DataBind()
        Permisos()
    End Sub

    ''' <summary>
    ''' Copies the audit in the selected gvCopia row under the new trimmed name for the session
    ''' user, then returns to the refreshed list.
    ''' </summary>
    Protected Sub btnCopia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopia.Click
        ' Se debe realizar un insert sobre la tabla estudio la informacion del estudio a realizar
        ' y luego realizar el proceso de copiar el estudio anterior.
        Dim daoEstudio As New SistemaGestionRiesgos.DaoEstudio
        Try
            daoEstudio.CrearAuditoriaDesdeAuditoria(Me.gvCopia.SelectedRow.Cells(1).Text, Me.txtNuevoNombre.Text.Trim(), CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)

            Me.lblExito.Visible = False
            Me.LlenarDatosEstudios(CInt(Me.lblIdEmpresa.Text))
            Me.mvAuditoria.SetActiveView(Me.vwConsulta)
        Catch ex As Exception
            Me.lblErrorCopia.Text = ex.Message
        End Try
    End Sub

    ' Metodo para tomar el valor de la fila de la grilla y llevarlo al
    ' campo de texto
    Private Sub gvCopia_SelectedIndexChanging(ByVal sender As Object, ByVal e As GridViewSelectEventArgs) Handles gvCopia.SelectedIndexChanging
        ' Suggests a new name for the copy: the selected study's name, an underscore and the
        ' current four-digit year from the server clock.
        Dim servicioE1 As Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno
        Dim daoEstudio As Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudio
        Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio

        servicioE1 = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno),
            Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        daoEstudio = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoEstudio), Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEstudio)

        ' The study id comes from cell 1 of the row being selected, so the copy grid must keep the
        ' id in that column.
        dsEstudio = daoEstudio.ConsultarEstudioPoridEstudio(Me.gvCopia.Rows(e.NewSelectedIndex).Cells(1).Text)

        Me.txtNuevoNombre.Text = dsEstudio.TblEstudio(0).nombreEstudio & "_" & Year(Now)


    End Sub

    ''' <summary>
    ''' Opens the alert-sending page with the company, the user and the current "id" query value.
    ''' </summary>
    Protected Sub btnEnvioRecordatorios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnvioRecordatorios.Click
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE8/EnvioAlertasSeguimiento.aspx?IdEmpresa=" & Me.lblIdEmpresa.Text _
            & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' Colors the reminder button red when any of three queries for the next 30 days returns rows,
    ''' and green when all three are empty.
    ''' </summary>
    Private Sub ActivarBotonRecordatorios()
        Dim daoEnvioCorreos As New audEjecutarAuditoria.audDaoEnvioCorreos()

        Dim dsEnvioCorreosIndicadores1, dsEnvioCorreosIndicadores2, dsEnvioCorreosIndicadores3 As DataSet

        ' The three queries differ only in their first code ("CI", "PC", "PS"). All use "RI",
        ' today plus 30 days, and the company from the query string.
        dsEnvioCorreosIndicadores1 = daoEnvioCorreos.consultarDatosFuncionariosResponsablesImplantar("CI", "RI", Convert.ToDateTime(Date.Today.AddDays(30)), CInt(Request("idEmpresa")))
        dsEnvioCorreosIndicadores2 = daoEnvioCorreos.consultarDatosFuncionariosResponsablesImplantar("PC", "RI", Convert.ToDateTime(Date.Today.AddDays(30)), CInt(Request("idEmpresa")))
        dsEnvioCorreosIndicadores3 = daoEnvioCorreos.consultarDatosFuncionariosResponsablesImplantar("PS", "RI", Convert.ToDateTime(Date.Today.AddDays(30)), CInt(Request("idEmpresa")))

        If dsEnvioCorreosIndicadores1.Tables(0).Rows.Count > 0 Or dsEnvioCorreosIndicadores2.Tables(0).Rows.Count > 0 Or dsEnvioCorreosIndicadores3.Tables(0).Rows.Count > 0 Then
            Me.btnEnvioRecordatorios.BackColor = System.Drawing.Color.Red


        Else
            ' This test is the exact complement of the outer one, so green is set whenever red is
            ' not.
            If dsEnvioCorreosIndicadores1.Tables(0).Rows.Count = 0 And dsEnvioCorreosIndicadores2.Tables(0).Rows.Count = 0 And dsEnvioCorreosIndicadores3.Tables(0).Rows.Count = 0 Then
                Me.btnEnvioRecordatorios.BackColor = System.Drawing.Color.Green

            End If

        End If
        Me.btnEnvioRecordatorios.Visible = True

    End Sub

    ''' <summary>
    ''' Replaces cell 4 with the localized yes or no text, chosen by the boolean "iniciada" column
    ''' of the bound row.
    ''' </summary>
    Private Sub gvTrabajoAuditoria_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles gvTrabajoAuditoria.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            e.Row.Cells(4).Text = CStr(GetGlobalResourceObject("Idioma", CStr(IIf(CBool(e.Row.DataItem("iniciada")), "lblSi", "lblNo"))))
        End If
    End Sub
    ''' <summary>
    ''' Re-derives the states of stages "040405" to "040407" and of the audit. It acts only when the
    ''' last finished step of "040405" is "0404050803", and it can chain into ValidarEstadosdeEtapa6
    ''' or ValidarEstadosdeEtapa7.
    ''' </summary>
    Public Sub ValidaEstadosyEliminaInfoparaEtapa5(ByVal idEstudio As Integer)
        Dim daoE6yE7 As New audEjecutarAuditoria.audDaoAreasE6yE7
        Dim dsProcesoResiduales As DataSet = daoE6yE7.AreasOrganizacionalesPruebasdeCumplimiento(idEstudio, "")
        Dim dsAreasPruebasSu As DataSet = daoE6yE7.AreasOrganizacionalesPruebasSustantivas(idEstudio, "")
        Dim daoCierre As New audEjecutarAuditoria.audDaoCierreEtapas
        Dim dsPasoTerminadoE5 As DataSet = daoCierre.ConsultarUltimopasoTerminadoEtapa(idEstudio, "040405")
        ' The null guard keeps a missing last step out of the string comparison. When it is null,
        ' nothing is changed.
        If Not dsPasoTerminadoE5.Tables(0).Rows(0)("ultimopasoterminado") Is DBNull.Value Then
            If dsPasoTerminadoE5.Tables(0).Rows(0)("ultimopasoterminado") = "0404050803" Then
                ' Branches on the two area counts. For example, 0 compliance-test rows and 2
                ' substantive rows take the second branch: "040405" becomes "T", "040406" "NE",
                ' "040407" "EE", and the audit "EA".
                If dsProcesoResiduales.Tables(0).Rows.Count > 0 Then
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040405")
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "EE", "040406")
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "PI", "040407")
                    daoCierre.ActualizarEstadoAuditoria(idEstudio, "EA")
                    Dim dsPasoTerminado As DataSet = daoCierre.ConsultarUltimopasoTerminadoEtapa(idEstudio, "040406")

                    ' Convert.ToString turns a null step into an empty string, so a null value
                    ' simply does not match and stage 6 is not re-checked.
                    If Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404060603" Then
                        ValidarEstadosdeEtapa6(idEstudio)
                    End If

                ElseIf dsProcesoResiduales.Tables(0).Rows.Count = 0 And dsAreasPruebasSu.Tables(0).Rows.Count > 0 Then
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040405")
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "NE", "040406")
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "EE", "040407")
                    daoCierre.ActualizarEstadoAuditoria(idEstudio, "EA")

                    Dim dsPasoTerminado As DataSet = daoCierre.ConsultarUltimopasoTerminadoEtapa(idEstudio, "040407")
                    If Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070702" Or Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070703" Then
                        ValidarEstadosdeEtapa7(idEstudio)
                    End If

                ElseIf dsProcesoResiduales.Tables(0).Rows.Count = 0 And dsAreasPruebasSu.Tables(0).Rows.Count = 0 Then
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040405")
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "NE", "040406")
                    daoCierre.ActualizarEstadoEtapas(idEstudio, "NE", "040407")
                    daoCierre.ActualizarEstadoAuditoria(idEstudio, "TA")
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Sets stage "040406" to "T" and derives stage "040407" and the audit state from two counts,
    ''' substantive-test areas and stage-6 areas. The four branches cover every pair of counts.
    ''' </summary>
    Public Sub ValidarEstadosdeEtapa6(ByVal idEstudio As Integer)
        Dim daoE6yE7 As New audEjecutarAuditoria.audDaoAreasE6yE7
        Dim dsAreasPruebasSu As DataSet = daoE6yE7.AreasOrganizacionalesPruebasSustantivas(idEstudio, "")
        Dim daoPruebasena6 As New audEjecutarAuditoria.audDaoAreasE6yE7
        Dim dsPruebasE6 As DataSet = daoPruebasena6.ConsultarAreaEtapa6(idEstudio)
        Dim daoCierre As New audEjecutarAuditoria.audDaoCierreEtapas
        ' And is not short-circuiting here, but all counts are computed beforehand, so evaluation
        ' order has no effect.
        If dsAreasPruebasSu.Tables(0).Rows.Count > 0 And dsPruebasE6.Tables(0).Rows.Count > 0 Then
            daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040406")
            daoCierre.ActualizarEstadoEtapas(idEstudio, "EE", "040407")
            daoCierre.ActualizarEstadoAuditoria(idEstudio, "EA")

            Dim dsPasoTerminado As DataSet = daoCierre.ConsultarUltimopasoTerminadoEtapa(idEstudio, "040407")
            ' Stage 7 is closed only when its last finished step is "0404070702" or "0404070703".
            ' Any other value, or null converted to an empty string, leaves it "EE".
            If Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070702" Or Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070703" Then
                ValidarEstadosdeEtapa7(idEstudio)
            End If
        ElseIf dsAreasPruebasSu.Tables(0).Rows.Count = 0 And dsPruebasE6.Tables(0).Rows.Count = 0 Then
            daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040406")
            daoCierre.ActualizarEstadoEtapas(idEstudio, "NE", "040407")
            daoCierre.ActualizarEstadoAuditoria(idEstudio, "TA")
        ElseIf dsAreasPruebasSu.Tables(0).Rows.Count > 0 And dsPruebasE6.Tables(0).Rows.Count = 0 Then
            daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040406")
            daoCierre.ActualizarEstadoEtapas(idEstudio, "EE", "040407")
            daoCierre.ActualizarEstadoAuditoria(idEstudio, "EA")

            Dim dsPasoTerminado As DataSet = daoCierre.ConsultarUltimopasoTerminadoEtapa(idEstudio, "040407")
            If Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070702" Or Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070703" Then
                ValidarEstadosdeEtapa7(idEstudio)
            End If
        ElseIf dsAreasPruebasSu.Tables(0).Rows.Count = 0 And dsPruebasE6.Tables(0).Rows.Count > 0 Then
            daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040406")
            daoCierre.ActualizarEstadoEtapas(idEstudio, "EE", "040407")
            daoCierre.ActualizarEstadoAuditoria(idEstudio, "EA")
            Dim dsPasoTerminado As DataSet = daoCierre.ConsultarUltimopasoTerminadoEtapa(idEstudio, "040407")
            If Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070702" Or Convert.ToString(dsPasoTerminado.Tables(0).Rows(0)("ultimopasoterminado")) = "0404070703" Then
                ValidarEstadosdeEtapa7(idEstudio)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets stage "040407" to "T" and the audit to "TA". Callers invoke it only after checking that
    ''' stage 7's last finished step is one of the two accepted values.
    ''' </summary>
    Public Sub ValidarEstadosdeEtapa7(ByVal idEstudio As Integer)
        Dim daoCierre As New audEjecutarAuditoria.audDaoCierreEtapas
        daoCierre.ActualizarEstadoEtapas(idEstudio, "T", "040407")
        daoCierre.ActualizarEstadoAuditoria(idEstudio, "TA")
    End Sub

End Class
