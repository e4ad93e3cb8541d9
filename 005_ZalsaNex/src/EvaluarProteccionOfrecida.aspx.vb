Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Core.Seguridad.Dao
Imports System.Web.UI.WebControls

''' <summary>
''' Records how one threat in one scenario of a study is protected: which controls apply, how often
''' each one runs, and the chosen cost and benefit. It then shows the stored evaluation with its
''' protection level and the internal-control finding built from it. On the first load, query-string
''' ids are copied into labels, and the page loads the cost and benefit lists, the scenario, study
''' and threat captions, the saved evaluation and the control grid. On every request, Page_Load
''' reads the ids back from those labels, because Page fields do not survive postbacks. Saving
''' builds a DsEvaluacionProteccionOfrecida dataset, sends it to the stage-four service, then calls
''' ConsultarEvaluacionAmenaza to redisplay the evaluation and rebuild or delete the finding.
''' Permission and stage checks run last on every load and may disable both save buttons.
''' </summary>
Public Class EvaluarProteccionOfrecida
    Inherits BasePage
    ''' <summary>
    ''' These ids are empty on each new request; Page_Load refills idEmpresa, idEstudio,
    ''' idEstudioAmenaza and idEstudioEscenario from hidden labels, leaving 0 when a label is empty,
    ''' while the save routines set idUsuario from the session.
    ''' </summary>
    Private idEmpresa As Integer
    Private idEstudio As Integer
    Private opcion As Integer
    Private idEstudioAmenaza As Integer
    Private idEstudioEscenario As Integer
    Private idUsuario As Integer
    ''' <summary>
    ''' Event handlers such as the save buttons run after this, so by then the id fields are
    ''' restored and validarPermisos has already enabled or disabled the buttons for this request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        btnMantenimientoFrecuencia.Text = String.Format(GetLocalResourceObject("lblMantenimientoFrecuencia"))
        ' Hidden first so errors show only for the request that raised them; btnGuardar_Click
        ' reads this Visible flag afterwards to decide whether to update the stage states.
        ucErroresLN.Visible = False
        If (Page.IsPostBack = False) Then

            ' The company, user and study ids are passed on in the query string so the menu and
            ' breadcrumb links keep the same context.
            DirectCast(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio"), Request("idEstudio"), Request("IdEmpresa"))
            DirectCast(Master, EncabezadoAudap).RutaPagina("0404050201", "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio"))
            ' Must run before ConsultarEvaluacionAmenaza, which sets SelectedValue on rblCosto and
            ' rblBeneficio and needs their items already bound.
            cargarCombos()
            ' The scenario block must come before the threat block, because
            ' ConsultarEvaluacionAmenaza and LlenarListaControles read the idEstudioEscenario
            ' field set here.
            If (Not IsNothing(Request("IdEstudioEscenario"))) Then
                ' The query value is converted implicitly to Integer, so a non-numeric value
                ' throws InvalidCastException here.
                idEstudioEscenario = Request("IdEstudioEscenario")
                lblIdEstudioEscenario.Text = idEstudioEscenario
                ' Fills lblIdEstudio and lblIdEmpresa, and the next call reads lblIdEstudio, so
                ' this order cannot be swapped.
                Me.consultarIdentificadoresDeEstudioAndEmpresa(idEstudioEscenario)
                Me.obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)

            End If

            If (Not IsNothing(Request("IdEstudioAmenaza"))) Then
                idEstudioAmenaza = Request("IdEstudioAmenaza")
                lblIdEstudioAmenaza.Text = idEstudioAmenaza
                ' Runs before LlenarListaControles because that method reads
                ' lblExisteEvaluacionAmenaza, set here to "si" or "no", to decide whether to
                ' auto-save a no-control evaluation.
                ConsultarEvaluacionAmenaza(idEstudioAmenaza)
                LlenarListaControles(idEstudioAmenaza)
                Me.obtenerNombreAmenaza(idEstudioAmenaza)
            End If

        End If

        ' Labels keep their text in view state, so on postbacks these four blocks are the only
        ' source of the ids; an empty label leaves the matching field at 0.
        If (lblIdEstudioAmenaza.Text <> "") Then
            idEstudioAmenaza = lblIdEstudioAmenaza.Text
        End If

        If (lblIdEstudioEscenario.Text <> "") Then
            idEstudioEscenario = lblIdEstudioEscenario.Text
        End If

        If (lblIdEmpresa.Text <> "") Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If (lblIdEstudio.Text <> "") Then
            idEstudio = lblIdEstudio.Text
        End If
        ' Both checks run on every request, including postbacks, so the notes button colour and
        ' the button states reflect the current data.
        ValidarsiExistenToDos()
        Me.validarPermisos()
    End Sub

    ''' <summary>
    ''' Reads the stage state of the study and the user's profile in the company, then disables both
    ''' save buttons for company managers, team leaders, or when stage field EstadoE5 is "T".
    ''' </summary>
    Public Sub validarPermisos()

        Dim daoCierreEtapas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim ds As DataSet

        ds = daoCierreEtapas.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        Dim daoPerfilUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dsPerfil As DataSet
        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        dsPerfil = daoPerfilUsuario.PerfilUsuario(datosSesion.IdUsuario, CInt(Request("idEmpresa")), 0)
        ' With no profile row the user is redirected; Response.Redirect(url) ends the response, so
        ' the Rows(0) reads below are not reached.
        If dsPerfil.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If
        ' Or evaluates all three operands, so the stage dataset must contain a row even when the
        ' profile alone would disable the buttons.
        If dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dsPerfil.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds.Tables(0).Rows(0)("EstadoE5") = "T" Then
            btnGuardar.Enabled = False
            btnGuardarNohayControl.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Colours the notes button red when any note returned for this study, company and id has the
    ''' trimmed state "P", and green otherwise; the loop stops at the first pending note.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()

        Dim tieneToDoPendiente As Boolean = False
        Dim objeto As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim ds As DataSet = objeto.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), 0)

        For Each datarow As DataRow In ds.Tables(0).Rows
            If Trim(datarow("estado")) = "P" Then
                tieneToDoPendiente = True
                Exit For
            End If
        Next
        If tieneToDoPendiente Then

            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else

            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If
    End Sub

    ''' <summary>
    ''' Takes row 0 of the scenario lookup, so the id must exist; it fills the study and company
    ''' labels that Page_Load copies into fields, and a caption such as "&lt;lblEscenario&gt;:
    ''' 12-Description" for idEscenario 12.
    ''' </summary>
    Protected Sub consultarIdentificadoresDeEstudioAndEmpresa(ByVal idEstudioEscenario As Integer)
        Dim sistemaGestionRiesgosEtapaTres As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim dsEstudioEscenario As LogicaNegocio.DsEstudioEscenario
        dsEstudioEscenario = sistemaGestionRiesgosEtapaTres.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        Me.lblIdEstudio.Text = dsEstudioEscenario.TblEstudioEscenario(0).idEstudio
        Me.lblIdEmpresa.Text = dsEstudioEscenario.TblEstudioEscenario(0).idEmpresa
        Me.lblEscenario.Text = GetGlobalResourceObject("Idioma", "lblEscenario") & ":  " & dsEstudioEscenario.TblEstudioEscenario(0).idEscenario & "-" & dsEstudioEscenario.TblEstudioEscenario(0).descripcionEscenario
    End Sub

    ''' <summary>
    ''' Builds the threat caption from row 0 of the lookup in the same "&lt;label&gt;:
    ''' id-description" form used for the scenario.
    ''' </summary>
    Protected Sub obtenerNombreAmenaza(ByVal idEstudioAmenaza As Integer)
        Dim sistemaGestionRiesgosEtapaDos As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim dsEstudioAmenaza As LogicaNegocio.DsEstudioAmenaza
        dsEstudioAmenaza = sistemaGestionRiesgosEtapaDos.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
        Me.lblAmenaza.Text = GetGlobalResourceObject("Idioma", "lblAmenaza") & ":  " & dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza & "-" & dsEstudioAmenaza.TblEstudioAmenaza(0).descripcionAmenaza
    End Sub

    ''' <summary>
    ''' Fills the study and company names from row 0 of the study loaded by id.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim sistemaGestionRiesgosEtapaUno As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As LogicaNegocio.DsEstudio
        dsEstudio = sistemaGestionRiesgosEtapaUno.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' The radio lists show the meaning text but carry the id as value; the save routines parse
    ''' these values with CInt and MostrarRelacionBeneficioCosto sends them to the benefit-cost
    ''' lookup.
    ''' </summary>
    Protected Sub cargarCombos()
        ''Cargar lista de costos y beneficios
        Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Dim dtCosto As LogicaNegocio.DsEficiencia.TblCostoDataTable
        dtCosto = sistemaGestionRiesgosEtapaCuatro.ConsultarCostoControles
        Me.rblCosto.DataSource = dtCosto
        Me.rblCosto.DataTextField = dtCosto.significadoCostoColumn.ColumnName
        Me.rblCosto.DataValueField = dtCosto.idCostoColumn.ColumnName
        Me.rblCosto.DataBind()

        Dim dt As LogicaNegocio.DsEficiencia.TblBeneficioDataTable
        dt = sistemaGestionRiesgosEtapaCuatro.ConsultarBeneficioControles
        Me.rblBeneficio.DataSource = dt
        Me.rblBeneficio.DataTextField = dt.significadoBeneficioColumn.ColumnName
        Me.rblBeneficio.DataValueField = dt.idBeneficioColumn.ColumnName
        Me.rblBeneficio.DataBind()

    End Sub

    ''' <summary>
    ''' Shows the scenario id, loads the controls linked to this threat and scenario, and sets
    ''' lblNoExisteControl to "0" or "1"; with no linked controls it falls back to controls recorded
    ''' on the threat itself.
    ''' </summary>
    Protected Sub LlenarListaControles(ByVal idEstudioAmenaza As Integer)
        Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Dim sistemaGestionRiesgosEtapaTres As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim dsEstudioEscenario As LogicaNegocio.DsEstudioEscenario
        ' The scenario shown comes from the idEstudioEscenario field, while the control query
        ' below takes the scenario id straight from the query string.
        dsEstudioEscenario = sistemaGestionRiesgosEtapaTres.ConsultarEstudioEscenarioPorIdEstudioEscenario(idEstudioEscenario)
        Me.lblIdEscenario.Text = dsEstudioEscenario.TblEstudioEscenario(0).idEscenario


        Dim ds As LogicaNegocio.DsEstudioEscenarioAmenazaControl
        ds = sistemaGestionRiesgosEtapaCuatro.ConsultarControlesEscenarioPorIdEstudioAmenaza(idEstudioAmenaza, Request("idEstudioEscenario"))

        If ds.TblEstudioEscenarioAmenazaControl.Count = "0" Then
            lblNoExisteControl.Text = "0"
            lblNoControl.Visible = True
            ' Auto-saves a no-control evaluation only when none is stored; that save re-queries
            ' the evaluation, which sets the label to "si" when a row comes back, so the nested
            ' LlenarListaControles call made from ConsultarEvaluacionAmenaza does not save again.
            If lblExisteEvaluacionAmenaza.Text <> "si" Then
                GuardarEvaluacionAmenazaSinControl()
                gvListaControles.Visible = False
            End If

            ' With no linked controls, both save buttons are hidden whether or not an evaluation
            ' already existed.
            btnGuardar.Visible = False
            btnGuardarNohayControl.Visible = False
        Else
            lblNoExisteControl.Text = "1"
            gvListaControles.Visible = True
        End If

        If ds.TblEstudioEscenarioAmenazaControl.Count > 0 Then
            ' By default the description boxes show the first listed control;
            ' chkControl_CheckedChanged later replaces them with the clicked row's control.
            lblIdControl.Text = ds.TblEstudioEscenarioAmenazaControl(0).idControl
            Me.obtenerDatosControl(lblIdControl.Text)
            gvListaControles.DataSource = ds
            gvListaControles.DataBind()

            gvListaControles.Visible = True
        Else
            'ocultamos descripcion del control
            Me.txtDescripcionControl.Visible = False
            Me.txtDetalleControl.Visible = False
            ' Runs only when the scenario has no linked controls, to show controls recorded for
            ' the threat as read-only.
            consultarControlesAsociadosAmenaza(idEstudioAmenaza)
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the threat row has a non-null tieneControl. When true, it lists the threat's
    ''' controls in a disabled grid and ticks chkNoTieneControl. When false, it shows any earlier
    ''' threat-control rows the same way, or hides both the checkbox and the grid when there are
    ''' none.
    ''' </summary>
    Protected Sub consultarControlesAsociadosAmenaza(ByVal idEstudioAmenaza As Integer)
        Dim poseeOAdministra As Boolean
        Dim dsEstudioAmenaza As LogicaNegocio.DsEstudioAmenaza
        Dim dsControles As LogicaNegocio.DsEstudioAmenazaControl
        Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        dsEstudioAmenaza = sistemaGestionRiesgosEtapaCuatro.ConsultarSiAmenazaTieneControl(idEstudioAmenaza)
        If dsEstudioAmenaza.TblEstudioAmenaza(0).IstieneControlNull = False Then
            poseeOAdministra = dsEstudioAmenaza.TblEstudioAmenaza(0).tieneControl
            If poseeOAdministra = True Then
                dsControles = sistemaGestionRiesgosEtapaCuatro.ConsultarControlesPorIdEstudioAmenaza(idEstudioAmenaza)
                Me.chkNoTieneControl.Checked = True
                Me.gvListaControles.DataSource = dsControles
                Me.gvListaControles.DataBind()
                Me.gvListaControles.Visible = True
                gvListaControles.Enabled = False

            ElseIf poseeOAdministra = False Then
                ' validar si tenía antes en estudio amenazas que lo posee pero que ahora no?
                dsControles = sistemaGestionRiesgosEtapaCuatro.ConsultarExistenciaAmenazaEnEstudioAmenazaControl(idEstudioAmenaza)
                ' Count is compared with Decimal.Zero, so this is simply "at least one earlier
                ' row".
                If dsControles.TblEstudioAmenazaControl.Count > Decimal.Zero Then
                    Me.chkNoTieneControl.Checked = True
                    Me.gvListaControles.DataSource = dsControles
                    Me.gvListaControles.DataBind()
                    Me.gvListaControles.Visible = True
                    gvListaControles.Enabled = False
                    lblNoControl.Visible = False
                Else
                    Me.chkNoTieneControl.Visible = False
                    gvListaControles.Visible = False
                End If
            Else
                gvListaControles.Visible = False
                Me.chkNoTieneControl.Visible = False
            End If

        End If


    End Sub

    ''' <summary>
    ''' Loads one control by id and shows its description and detail from row 0; it is called for
    ''' the first grid row and whenever a row checkbox changes.
    ''' </summary>
    Protected Sub obtenerDatosControl(ByVal idControl As Integer)
        'consultar datos control
        Dim sistemaGestionRiesgosEtapaCinco As Configuracion.IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dsControl As LogicaNegocio.DsControl
        dsControl = sistemaGestionRiesgosEtapaCinco.ConsultarControlPorIdControl(idControl)
        Me.txtDescripcionControl.Text = dsControl.TblControl(0).descripcionControl
        Me.txtDetalleControl.Text = dsControl.TblControl(0).detalleControl
        'habilitamos descripcion del control
        Me.txtDescripcionControl.Visible = True
        Me.txtDetalleControl.Visible = True
    End Sub

    ''' <param name="idEstudioAmenaza">Identificador del estudio amenaza</param>
    ''' <remarks>
    ''' Consulta la evaluacion de una amenaza para un determinado estudio y escenario, en este evento se consulta la amenaza,la evaluacion
    ''' y segun el criterio 1 se genera el hallazgo. Esta carga la informacion en los controles asociados, si existen
    ''' </remarks>
    Public Sub ConsultarEvaluacionAmenaza(ByVal idEstudioAmenaza As Integer)
        ' The evaluation is looked up with the idEstudioEscenario field, but the finding below
        ' uses the query-string scenario and study ids, so both must refer to the same records.
        Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Dim sistemaGestionRiesgosEtapaDos As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim sistemaGestionRiesgosEtapaTres As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaTres = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaTres)
        Dim dsEvaluaciones As LogicaNegocio.DsEstudioAmenazaEscenario

        dsEvaluaciones = sistemaGestionRiesgosEtapaCuatro.ConsultarEvaluacionAmenaza(idEstudioAmenaza, idEstudioEscenario)
        'obtenemos la evaluacion guardada
        If dsEvaluaciones.TblEstudioAmenazaEscenario.Rows.Count > 0 Then
            ' Recuperar los controles y armar el hallazgo
            lblExisteEvaluacionAmenaza.Text = "si"
            Me.lblBeneficioCosto.Visible = True
            ' These assignments require cargarCombos to have bound the lists; a stored id missing
            ' from a list cannot be selected.
            Me.rblCosto.SelectedValue = dsEvaluaciones.TblEstudioAmenazaEscenario(0).idCosto
            Me.rblBeneficio.SelectedValue = dsEvaluaciones.TblEstudioAmenazaEscenario(0).idBeneficio
            ' The stored average is kept as label text and parsed back with CDec for the 3.5 test
            ' below, so it must stay numeric in the current culture.
            Me.lblCalificacion.Text = CStr(dsEvaluaciones.TblEstudioAmenazaEscenario(0).promedioClaseControl)
            Me.lblBeneficioCosto.Text = dsEvaluaciones.TblEstudioAmenazaEscenario(0).eficiencia
            ' The "<br/>" prefix puts the level on its own line; the "Apropiada" test below uses
            ' the stored value, not this label text.
            Me.lblProteccionExistente.Text = "<br/>" + dsEvaluaciones.TblEstudioAmenazaEscenario(0).proteccionExistente

            If dsEvaluaciones.TblEstudioAmenazaEscenario(0).criterio1 = True Then
                Me.lblCumpleAnillos.Text = String.Format(GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                Me.lblCumpleAnillos.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNo"))
            End If
            Dim color As String
            color = dsEvaluaciones.TblEstudioAmenazaEscenario(0).colorNivel
            ' The values "rojo", "amarillo" and "naranja" get black text on red, yellow or orange,
            ' and "verde" gets white on green; any other value keeps the label's default colours.
            Select Case color
                Case "rojo"
                    lblProteccionExistente.BackColor = Drawing.Color.Red
                    lblProteccionExistente.ForeColor = Drawing.Color.Black
                Case "amarillo"
                    lblProteccionExistente.BackColor = Drawing.Color.Yellow
                    lblProteccionExistente.ForeColor = Drawing.Color.Black
                Case "naranja"
                    lblProteccionExistente.BackColor = Drawing.Color.Orange
                    lblProteccionExistente.ForeColor = Drawing.Color.Black
                Case "verde"
                    lblProteccionExistente.BackColor = Drawing.Color.Green
                    lblProteccionExistente.ForeColor = Drawing.Color.White
            End Select


            'Armar Hallazgo
            Dim dsEstudioEscenario As LogicaNegocio.DsEstudioEscenario
            dsEstudioEscenario = sistemaGestionRiesgosEtapaTres.ConsultarEstudioEscenarioPorIdEstudioEscenario(Request("idEstudioEscenario"))
            Dim dsEstudioAmenaza As LogicaNegocio.DsEstudioAmenaza
            dsEstudioAmenaza = sistemaGestionRiesgosEtapaDos.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)

            Dim objHallazgos As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoHallazgos
            ' A level other than "Apropiada" builds and saves a finding. For example, with
            ' criterio1 False, only a corrective control checked, an average of 3.0 and eficiencia
            ' "Razonable", the text becomes "<lblAmenaza>:  5-Desc , <faltaCD> , <faltaCP> ,
            ' <calificacionPromediomenor>".
            If dsEvaluaciones.TblEstudioAmenazaEscenario(0).proteccionExistente <> "Apropiada" Then
                Me.lblTituloHallazgo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblHallazgo")) & ": "
                Me.lblHallazgo.Text = ""
                Me.lblHallazgo.Text += ""

                Me.lblHallazgo.Text += String.Format(GetGlobalResourceObject("Idioma", "lblAmenaza")) & ":  " &
                    dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza & "-" & dsEstudioAmenaza.TblEstudioAmenaza(0).descripcionAmenaza

                ' When criterio1 is False, the grid is reloaded so each row's checkbox reflects
                ' the stored selection, and the checked rows are counted by type to list the
                ' missing types.
                If dsEvaluaciones.TblEstudioAmenazaEscenario(0).criterio1 = False Then

                    ' leer controles y validar que algun control tipo detectivo y correctivo tenga una frecuencia 

                    Dim rowControl As Integer = 0
                    Dim rowControlCorrectivo As Integer = 0
                    Dim rowControlPreventivo As Integer = 0
                    Dim tieneControl As Boolean = False

                    ' RowDataBound ticks each row whose stored scenario link has tieneControl
                    ' True, so the counts below reflect saved data rather than unsaved clicks.
                    Me.LlenarListaControles(Request("idEstudioAmenaza"))

                    Dim row As GridViewRow
                    Dim cb As CheckBox
                    For Each row In Me.gvListaControles.Rows
                        If row.RowType = DataControlRowType.DataRow Then
                            cb = CType(row.FindControl("chkControl"), CheckBox)
                            ' The type is matched on the exact text of cell 2, so a type written
                            ' any other way is not counted and is reported as missing.
                            If cb.Checked And row.Cells(2).Text = "Detectivo" Then
                                rowControl = rowControl + 1
                            End If
                            If cb.Checked And row.Cells(2).Text = "Correctivo" Then
                                rowControlCorrectivo = rowControlCorrectivo + 1
                            End If
                            If cb.Checked And row.Cells(2).Text = "Preventivo" Then
                                rowControlPreventivo = rowControlPreventivo + 1
                            End If
                        End If
                    Next

                    If rowControl = 0 Then
                        Me.lblHallazgo.Text += " , " & String.Format(GetGlobalResourceObject("idioma", "faltaCD"))
                    End If

                    If rowControlCorrectivo = 0 Then
                        Me.lblHallazgo.Text += " , " & String.Format(GetGlobalResourceObject("idioma", "faltaCC"))
                    End If

                    If rowControlPreventivo = 0 Then
                        Me.lblHallazgo.Text += " , " & String.Format(GetGlobalResourceObject("idioma", "faltaCP"))
                    End If


                End If
                ' An average class value below 3.5 adds a low-average remark, for example 3.4 but
                ' not 3.5.
                If CDec(lblCalificacion.Text) < 3.5 Then
                    Me.lblHallazgo.Text += " , " & String.Format(GetGlobalResourceObject("idioma", "calificacionPromediomenor"))
                End If

                ' Any benefit-cost relation other than the exact text "Razonable" adds a remark;
                ' this one uses ", " instead of " , " as its separator.
                If lblBeneficioCosto.Text <> "Razonable" Then
                    Me.lblHallazgo.Text += ", " & String.Format(GetGlobalResourceObject("idioma", "costobeneficionorazonable"))
                End If

                Dim daoEstudioAmenazaEscenario As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioAmenazaEscenario
                'Consultar el estudio amenaza escenario

                Dim dsEstudioAmenazaEscenario As DataSet = daoEstudioAmenazaEscenario.ConsultarEstudioAmenazaEscenarioPoridEstudioAmenazaAndidEstudioEscenario(Request("idEstudioAmenaza"), Request("idEstudioEscenario"))
                ' Saved as type "CI" with the first six characters of the id parameter (Left
                ' returns the whole string if it is shorter); the lookup just above must return a
                ' row to supply idEstudioAmenazaEscenario.
                objHallazgos.GuardarHallazgoControlInterno(dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza, Request("idEstudio"), dsEstudioEscenario.TblEstudioEscenario(0).idEscenario, Me.lblHallazgo.Text, "CI", Left(Request("id"), 6), dsEstudioAmenazaEscenario.Tables(0).Rows(0)("idEstudioAmenazaEscenario"), Request("idEstudioAmenaza"), Request("idEstudioEscenario"), CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
            ElseIf dsEvaluaciones.TblEstudioAmenazaEscenario(0).proteccionExistente = "Apropiada" Then
                ' Deletes the finding with the same key used when saving (threat, study, scenario,
                ' "CI", six-character id) and clears its labels.
                objHallazgos.EliminarHallazgoControlInterno(dsEstudioAmenaza.TblEstudioAmenaza(0).idAmenaza, Request("idEstudio"), dsEstudioEscenario.TblEstudioEscenario(0).idEscenario, "CI", Left(Request("id"), 6))
                Me.lblTituloHallazgo.Text = ""
                Me.lblHallazgo.Text = ""
            End If

            ' A stored tieneControl of False ticks and shows chkNoTieneControl and locks the grid;
            ' True shows the control data and the grid; a null value changes nothing.
            If dsEvaluaciones.TblEstudioAmenazaEscenario(0).IstieneControlNull = False Then
                If dsEvaluaciones.TblEstudioAmenazaEscenario(0).tieneControl = False Then
                    Me.chkNoTieneControl.Checked = True
                    Me.chkNoTieneControl.Visible = True
                    gvListaControles.Enabled = False
                    lblDatosControl.Visible = False
                Else
                    lblDatosControl.Visible = True
                    gvListaControles.Visible = True
                End If
            End If
        ElseIf dsEvaluaciones.TblEstudioAmenazaEscenario.Rows.Count = 0 Then
            ' "no" is what lets LlenarListaControles auto-save a no-control evaluation.
            lblExisteEvaluacionAmenaza.Text = "no"
        End If
    End Sub

    ''' <summary>
    ''' For each data row it binds the frequency dropdown from the company's frequencies, selects
    ''' the stored frequency, and ticks the row when its scenario link is marked as having the
    ''' control; the frequency query runs once per row.
    ''' </summary>
    Protected Sub gvListaControles_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaControles.RowDataBound
        Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim cb As CheckBox
            Dim lblIdFrecuencia As Label = CType(e.Row.FindControl("lblIdFrecuencia"), Label)
            Dim ucGvRow As GridViewRow = e.Row.Cells(4).NamingContainer
            Dim ddlFrecuencia As DropDownList = CType(ucGvRow.FindControl("drpFrecuencia"), DropDownList)
            ' Read from the label because on the first load the grid is bound inside Page_Load
            ' before the field is restored from lblIdEmpresa.
            idEmpresa = lblIdEmpresa.Text
            Dim ds As LogicaNegocio.DsFrecuenciaAplicacionControl
            ds = sistemaGestionRiesgosEtapaCuatro.ConsultarFrecuenciaAplicacionControlPorEmpresa(idEmpresa)
            ' When the company has no frequencies, the dropdown is hidden and a message is shown
            ' instead; a checked row then cannot pass the frequency check in the save routine.
            If ds.Tables(0).Rows.Count <= Decimal.Zero Then
                ddlFrecuencia.Visible = False
                lblNoExistenFrecuencias.Text = String.Format(GetLocalResourceObject("lblNoExistenFrecuencias"))
                lblNoExistenFrecuencias.Visible = True

            Else


                ddlFrecuencia.DataSource = ds
                ddlFrecuencia.DataValueField = ds.TblFrecuenciaAplicacionControl.idFrecuenciaAplicacionColumn.ColumnName
                ddlFrecuencia.DataTextField = ds.TblFrecuenciaAplicacionControl.nombreFrecuenciaColumn.ColumnName
                ddlFrecuencia.DataBind()
                WebCambios.adicionaVacioADropDown(ddlFrecuencia)

            End If


            ' If the stored frequency id is not in the list, setting SelectedValue throws; the
            ' exception is ignored and the dropdown keeps its default item.
            If lblIdFrecuencia.Text <> "" Then
                Try
                    ddlFrecuencia.SelectedValue = lblIdFrecuencia.Text
                Catch ex As Exception
                End Try


            End If
            cb = CType(e.Row.FindControl("chkControl"), CheckBox)
            Dim lblIdEstudioAmenazaEscenario As Label = CType(e.Row.FindControl("lblIdEstudioAmenazaEscenario"), Label)
            Dim lblTieneControlEscenario As Label = CType(e.Row.FindControl("lblTieneControlEscenario"), Label)

            ' The row is ticked only when it has a stored scenario link (id not "0") and a
            ' non-empty flag; CBool turns text such as "True" into the Boolean.
            If lblIdEstudioAmenazaEscenario.Text <> "0" And lblTieneControlEscenario.Text <> "" Then
                If CBool(lblTieneControlEscenario.Text) = True Then
                    cb.Checked = True
                End If

            End If


        End If


    End Sub

    ''' <summary>
    ''' Saves one evaluation row meaning "no control": zero frequency, type, class value and control
    ''' ids, and cost and benefit ids of 1. On success it re-queries the evaluation; on a business
    ''' error it shows the errors and returns without re-querying.
    ''' </summary>
    Protected Sub GuardarEvaluacionAmenazaSinControl()
        'creario opcion amenaza sin control
        'creamos el dataset de la evaluacion proteccion ofrecida
        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario

        Dim ds As New LogicaNegocio.DsEvaluacionProteccionOfrecida

        ds.TblEvaluacionProteccionOfrecida.AddTblEvaluacionProteccionOfrecidaRow(ds.TblEvaluacionProteccionOfrecida.NewTblEvaluacionProteccionOfrecidaRow)
        ' lblIdEstudioAmenaza must already hold a number; on the first load it is set before
        ' LlenarListaControles can call this method.
        ds.TblEvaluacionProteccionOfrecida(0).idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
        ds.TblEvaluacionProteccionOfrecida(0).idFrecuenciaAplicacion = 0
        ds.TblEvaluacionProteccionOfrecida(0).seleccion = False
        ds.TblEvaluacionProteccionOfrecida(0).idTipo = 0
        ds.TblEvaluacionProteccionOfrecida(0).valorClase = Decimal.Zero
        ' Cost and benefit are fixed at 1 here whatever the radio lists show.
        ds.TblEvaluacionProteccionOfrecida(0).idCosto = 1
        ds.TblEvaluacionProteccionOfrecida(0).idBeneficio = 1
        ds.TblEvaluacionProteccionOfrecida(0).idEstudioEscenario = lblIdEstudioEscenario.Text
        ds.TblEvaluacionProteccionOfrecida(0).idEstudioAmenazaControl = Decimal.Zero
        ds.TblEvaluacionProteccionOfrecida(0).idControl = 0
        ds.TblEvaluacionProteccionOfrecida(0).idEmpresa = lblIdEmpresa.Text
        ds.TblEvaluacionProteccionOfrecida(0).tieneControl = False
        ds.TblEvaluacionProteccionOfrecida(0).idUsuario = Me.idUsuario

        Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Try
            sistemaGestionRiesgosEtapaCuatro.GuardarProteccionOfrecidaAmenaza(ds)
            btnGuardar.Visible = False
            ' After a no-control save, the frequency maintenance button is offered in place of
            ' Guardar.
            btnMantenimientoFrecuencia.Visible = True
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            'cargamos los errores
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            Exit Sub
        End Try
        ' Re-querying redisplays the stored level and creates or deletes the finding for the saved
        ' evaluation.
        Me.ConsultarEvaluacionAmenaza(lblIdEstudioAmenaza.Text)

    End Sub

    ''' <summary>
    ''' Any ticked row sends the whole grid through the with-controls save; with nothing ticked, a
    ''' no-control evaluation is saved instead.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        'seleccionamos la evaluacion las evaluaciones de los controles
        'si no existe control creamos evaluacion amenaza sin control
        'si existe control recorremos el grid y modificamos las evaluaciones.
        Dim ds As New LogicaNegocio.DsEvaluacionProteccionOfrecida

        Dim cb As CheckBox
        Dim numeroControles As Integer = 0
        Dim row As GridViewRow

        Dim existenControles As Boolean
        existenControles = False
        For Each row In Me.gvListaControles.Rows
            If row.RowType = DataControlRowType.DataRow Then
                cb = CType(row.FindControl("chkControl"), CheckBox)
                If cb.Checked Then
                    existenControles = True
                    Exit For
                End If

            End If

        Next
        If existenControles Then
            Me.GuardarEvaluacionAmenazaConControles()
        Else
            Me.GuardarEvaluacionAmenazaSinControl()
        End If
        ' The stage states are updated only when neither save routine made the error control
        ' visible.
        If Not Me.ucErroresLN.Visible Then
            ValidarEstados()
        End If


    End Sub

    ''' <summary>
    ''' Marks the two page codes with state "T" for this company and study, then reloads the menu so
    ''' it shows the new state in the same response.
    ''' </summary>
    Sub ValidarEstados()
        Dim daoSiteMap As SiteMapDao = SiteMapDao.ObtenerInstancia()
        daoSiteMap.ActualizarEstados(Request("idEmpresa"), Request("IdEstudio"), "T", "04040501", "0404050201")
        DirectCast(Master, EncabezadoAudap).CargarMenu("0404", 8, "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + Request("idEstudio"), Request("idEstudio"), Request("IdEmpresa"))
    End Sub

    ''' <summary>
    ''' Adds one dataset row per grid data row. Rows that are ticked or already linked
    ''' (lblIdEstudioAmenazaEscenario not "0") carry full data; all other rows are sent unselected
    ''' with frequency 0. Any failure in the checks aborts the save before the service is called.
    ''' </summary>
    Protected Sub GuardarEvaluacionAmenazaConControles()
        Dim datosSesion As Sesion = Session.Item(WebCambios.DATOS_SESION)
        idUsuario = datosSesion.IdUsuario

        Dim ds As New LogicaNegocio.DsEvaluacionProteccionOfrecida
        Dim numeroControles As Integer = 0
        Dim idEstudioAmenaza, idEstudioEscenario As Integer

        Dim cb As CheckBox
        Dim row As GridViewRow
        Dim ddlFrecuencia As DropDownList
        For Each row In Me.gvListaControles.Rows
            If row.RowType = DataControlRowType.DataRow Then
                cb = CType(row.FindControl("chkControl"), CheckBox)

                Dim lblSeleccion As Label = CType(row.FindControl("lblSeleccion"), Label)
                ddlFrecuencia = CType(row.FindControl("drpFrecuencia"), DropDownList)
                Dim lblIdFrecuencia As Label = CType(row.FindControl("lblIdFrecuencia"), Label)

                Dim lblIdEstudioAmenaza As Label = CType(row.FindControl("lblIdEstudioAmenaza"), Label)
                Dim lblTipoControl As Label = CType(row.FindControl("lblTipoControl"), Label)
                Dim lblValorClase As Label = CType(row.FindControl("lblValorClase"), Label)
                Dim lblIdControl As Label = CType(row.FindControl("lblIdControl"), Label)
                Dim lblIdEstudioAmenazaEscenario As Label = CType(row.FindControl("lblIdEstudioAmenazaEscenario"), Label)
                Dim lblIdEstudioAmenazaControl As Label = CType(row.FindControl("lblIdEstudioAmenazaControl"), Label)

                ' The row is added before it is filled, and numeroControles counts only data rows,
                ' so index numeroControles always points at the row just added.
                ds.TblEvaluacionProteccionOfrecida.AddTblEvaluacionProteccionOfrecidaRow(ds.TblEvaluacionProteccionOfrecida.NewTblEvaluacionProteccionOfrecidaRow)

                idEstudioAmenaza = CInt(lblIdEstudioAmenaza.Text)
                idEstudioEscenario = lblIdEstudioEscenario.Text

                If cb.Checked Or lblIdEstudioAmenazaEscenario.Text <> "0" Then
                    Dim idFrecuenciaAplicacion As Integer
                    Try
                        'validar frecuencia aplicación
                        lblIdFrecuencia.Text = ddlFrecuencia.SelectedValue
                        ' A ticked row with no frequency loads a localized message into the error
                        ' control and throws, so the catch below shows it and stops the save.
                        If lblIdFrecuencia.Text = "" And cb.Checked = True Then
                            Dim ex As New LogicaNegocio.ExceptionLogicaNegocio
                            Dim err As New LogicaNegocio.ErrorLogicaNegocio
                            err.Descripcion = String.Format(GetLocalResourceObject("lblSeleccionarFrecuencia"))
                            ex.agregarError(err)
                            Me.ucErroresLN.llenarErrores(ex)
                            Throw ex
                        End If
                        ' A missing cost or benefit also aborts the save, but without adding a
                        ' message of its own.
                        If Me.rblCosto.SelectedValue = "" Or Me.rblBeneficio.SelectedValue = "" Then
                            Throw New LogicaNegocio.ExceptionLogicaNegocio
                        End If
                        If cb.Checked = False Then
                            ' False converts to 0, so a previously linked row that is now unticked
                            ' is stored with frequency 0 and seleccion False.
                            idFrecuenciaAplicacion = False
                        Else
                            idFrecuenciaAplicacion = CInt(ddlFrecuencia.SelectedValue)
                        End If

                    Catch ex1 As Exception
                        ' Any exception in the checks, including a failed CInt, makes the errors
                        ' visible and leaves before anything is sent to the service.
                        Me.ucErroresLN.Visible = True
                        Exit Sub
                    End Try

                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idEstudioAmenaza = idEstudioAmenaza
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idFrecuenciaAplicacion = idFrecuenciaAplicacion
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).seleccion = cb.Checked
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idTipo = CInt(lblTipoControl.Text)
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).valorClase = CDec(lblValorClase.Text)
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idCosto = CInt(Me.rblCosto.SelectedValue)
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idBeneficio = CInt(Me.rblBeneficio.SelectedValue)
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idEstudioEscenario = idEstudioEscenario
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idEmpresa = lblIdEmpresa.Text
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idControl = CInt(lblIdControl.Text)
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).tieneControl = True
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idUsuario = Me.idUsuario

                Else
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idEstudioAmenaza = idEstudioAmenaza
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idEstudioEscenario = Me.lblIdEstudioEscenario.Text
                    ' The string "False" is converted to the Boolean False when assigned.
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).seleccion = "False"
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idControl = CInt(lblIdControl.Text)
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idFrecuenciaAplicacion = Decimal.Zero
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).tieneControl = True
                    ds.TblEvaluacionProteccionOfrecida(numeroControles).idUsuario = Me.idUsuario
                End If
                numeroControles += 1
            End If


        Next
        Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
        Try
            sistemaGestionRiesgosEtapaCuatro.GuardarProteccionOfrecidaAmenaza(ds)
            Me.lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            ' A successful save hides Guardar and shows the success label; a business error shows
            ' the errors and keeps Guardar visible so the user can retry.
            btnGuardar.Visible = False

        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            'cargamos los errores
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            Me.btnGuardar.Visible = True
            Exit Sub
        End Try
        ' The local holds the threat id from the last data row; btnGuardar_Click calls this method
        ' only when a row is ticked, so at least one row was read.
        Me.ConsultarEvaluacionAmenaza(idEstudioAmenaza)
    End Sub

    ''' <summary>
    ''' Clears both radio selections and the selection flags; it also sets every item's value to 0,
    ''' so SelectedValue no longer tells the options apart until the lists are rebound.
    ''' </summary>
    Sub limpiarControles()
        Dim li As ListItem
        For Each li In Me.rblBeneficio.Items

            li.Selected = False
            li.Value = 0

        Next
        For Each li In Me.rblCosto.Items

            li.Selected = False
            li.Value = 0

        Next
        Me.lblSeleccionRealizadaCosto.Text = ""
        Me.lblSeleccionRealizadaBeneficio.Text = ""
    End Sub

    Protected Sub btnMatenimientoFrecuencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMantenimientoFrecuencia.Click
        ' The fields used here were restored from labels in Page_Load, which runs before this
        ' click handler, so the current threat and scenario are passed on.
        Response.Redirect("~\Configuracion\ListarFrecuenciaEjecucionControl.aspx" & "?IdEstudioAmenaza=" & Me.idEstudioAmenaza & "&IdEstudioEscenario=" & idEstudioEscenario & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario") & "&modulo=AR&idEstudio=" & Request("idEstudio") & "&idEmpresa=" & Request("idEmpresa"))
    End Sub

    ''' <summary>
    ''' Finds the row that holds the clicked checkbox through its NamingContainer, shows that row's
    ''' control details, and returns focus to the checkbox after the postback.
    ''' </summary>
    Protected Sub chkControl_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim ch As CheckBox = CType(sender, CheckBox)
        Dim ucGvRow As GridViewRow = ch.NamingContainer
        Dim lblIdControl As Label = CType(ucGvRow.FindControl("lblIdControl"), Label)
        Me.obtenerDatosControl(lblIdControl.Text)

        ch.Focus()
    End Sub

    Protected Sub rblCosto_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rblCosto.SelectedIndexChanged
        ' The relation is hidden until both cost and benefit are chosen; the "1" flag is kept in a
        ' label so it survives between postbacks.
        Me.lblBeneficioCosto.Visible = False
        If Me.rblCosto.SelectedItem.Selected = True Then
            Me.lblSeleccionRealizadaCosto.Text = "1"
        Else
            Me.lblSeleccionRealizadaCosto.Text = ""
        End If
        VerificarSeleccion()
    End Sub

    Protected Sub rblBeneficio_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rblBeneficio.SelectedIndexChanged
        Me.lblBeneficioCosto.Visible = False
        If Me.rblBeneficio.SelectedItem.Selected = True Then
            Me.lblSeleccionRealizadaBeneficio.Text = "1"
        Else
            Me.lblSeleccionRealizadaBeneficio.Text = ""
        End If

        VerificarSeleccion()
    End Sub

    ''' <summary>
    ''' Both flags must be "1"; a choice made on an earlier postback still counts because the flags
    ''' live in labels.
    ''' </summary>
    Sub VerificarSeleccion()
        If Me.lblSeleccionRealizadaCosto.Text = "1" And Me.lblSeleccionRealizadaBeneficio.Text = "1" Then
            MostrarRelacionBeneficioCosto()
        End If
    End Sub

    Sub MostrarRelacionBeneficioCosto()
        Dim seleccionCosto As Integer = CInt(Me.lblSeleccionRealizadaCosto.Text)
        Dim seleccioBeneficio As Integer = CInt(Me.lblSeleccionRealizadaBeneficio.Text)
        ' Each flag is "1" when set, so a total of 2 means both lists have a selection; for
        ' example, cost "1" plus benefit "1" gives 2 and triggers the lookup.
        Dim total As Integer = seleccionCosto + seleccioBeneficio


        If total = "2" Then
            Dim idCosto As Integer = CInt(Me.rblCosto.SelectedValue)
            Dim idBeneficio As Integer = CInt(Me.rblBeneficio.SelectedValue)
            Dim sistemaGestionRiesgosEtapaCuatro As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaCuatro = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaCuatro)
            Dim ds As LogicaNegocio.DsEficiencia
            ds = sistemaGestionRiesgosEtapaCuatro.ConsultarRelacionBeneficioCosto(idBeneficio, idCosto)
            ' Shows the relation from row 0 of the lookup for the chosen benefit and cost pair.
            Me.lblBeneficioCosto.Text = ds.TblEficiencia(0).relacionBeneficioCosto
            Me.lblBeneficioCosto.Visible = True
        Else
            Me.lblBeneficioCosto.Visible = False
        End If


    End Sub

    Protected Sub btnGuardarNohayControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardarNohayControl.Click
        ' Locks the grid and saves a no-control evaluation; unlike btnGuardar_Click, no
        ' ValidarEstados call follows.
        gvListaControles.Enabled = False
        Me.GuardarEvaluacionAmenazaSinControl()
    End Sub


    ''' <summary>
    ''' Swaps the two save buttons: ticking shows the no-control button and copies btnGuardar's
    ''' Enabled state, so the disabling done by validarPermisos earlier in this request carries
    ''' over; unticking restores the grid and Guardar.
    ''' </summary>
    Protected Sub chkNoTieneControl_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkNoTieneControl.CheckedChanged

        If chkNoTieneControl.Checked = True Then
            gvListaControles.Enabled = False
            Me.btnGuardar.Visible = False
            btnGuardarNohayControl.Visible = True
            Me.btnGuardarNohayControl.Enabled = Me.btnGuardar.Enabled
        End If
        If chkNoTieneControl.Checked = False Then
            gvListaControles.Enabled = True
            Me.btnGuardar.Visible = True
            btnGuardarNohayControl.Visible = False
        End If
        Me.chkNoTieneControl.Focus()
    End Sub

    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAgregarToDos.Click
        ' Opens the auditor notes list for the same company, study, id and user, the same notes
        ' that decide the button's colour.
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))

    End Sub

End Class
