Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.DsEstudioAmenaza
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos

''' <summary>
''' Web page for a risk study where the user marks which threats get a treatment alternative and,
''' for one chosen threat, which treatment alternatives apply. On first load it reads the company,
''' study and optional threat ids from the query string. It fills the header labels and the threat
''' grid through the service locator. When a threat id is given, it also binds the alternatives
''' checkbox list and swaps the grid save button for the alternatives save button. RowDataBound
''' paints each grid row and sets its checkbox, and VerificarEstado then reads those bound labels to
''' decide whether the stage is finished and to update menu states through SiteMapDao. The two save
''' handlers build typed datasets from the posted controls, call the stage-two service and re-run
''' the state checks; ids survive postbacks only through hidden labels, because the private fields
''' are reset on each request.
''' </summary>
Public Class SeleccionarAlternativaTratamientoEtapa2
    Inherits BasePage

    ''' <summary>
    ''' Threat id for the current request, set from the query string on first load and from
    ''' lblIdEstudioAmenaza on the alternatives postback; LlenarAlternativasTratamiento reads it, so
    ''' it must be assigned before that call.
    ''' </summary>
    Private idEstudioAmenaza As Integer
    ''' <summary>
    ''' Set to True by obtenerNombreEmpresaAndEstudio when the study is not finished and passed to
    ''' the service by LlenarListaAmenazas; nothing sets it on a postback, so there it stays False.
    ''' </summary>
    Private actualizarEstado As Boolean

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All loading happens only on the first request; postbacks rely on the view state of the
        ' labels and the grid.
        If (Not IsPostBack) Then
            If (Not IsNothing(Request("IdEmpresa"))) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If

            If (Not IsNothing(Request("IdEstudio"))) Then
                lblIdEstudio.Text = Request("IdEstudio")
                ' Runs before LlenarListaAmenazas so that actualizarEstado already reflects the
                ' study's finished flag when the grid query is made.
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
                LlenarListaAmenazas(lblIdEmpresa.Text, lblIdEstudio.Text)
            End If

            If (Not IsNothing(Request("IdEstudioAmenaza"))) Then
                chkAlternativa.Visible = True
                btnGuardarAlternativa.Visible = True
                lblDescripcionAmenaza.Visible = True
                btnGuardar.Visible = False
                ' Assigned before LlenarAlternativasTratamiento because that method reads the
                ' field to find the alternatives already saved for this threat.
                idEstudioAmenaza = Request("IdEstudioAmenaza")
                lblIdEstudioAmenaza.Text = idEstudioAmenaza
                ' Overwrites lblIdEstudio and lblIdEmpresa with the values stored on the threat
                ' record, so the list and alternatives below use the record's company and study
                ' rather than the query string.
                ConsultarIdentificadores(idEstudioAmenaza)
                LlenarListaAmenazas(lblIdEmpresa.Text, lblIdEstudio.Text)
                LlenarAlternativasTratamiento(lblIdEmpresa.Text)
                obtenerNombreEmpresaAndEstudio(lblIdEstudio.Text)
            End If

            ' Must follow the grid binding, because VerificarEstado reads each row's lblTerminado
            ' as set in RowDataBound; with no IdEstudio the grid has no rows and the stage is
            ' treated as finished.
            VerificarEstado()
            Dim CabeceraMaestra As EncabezadoAudap = Me.Master
            Dim parametros As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text
            CabeceraMaestra.CargarMenu("0404", 6, parametros, lblIdEstudio.Text, lblIdEmpresa.Text)
            CabeceraMaestra.RutaPagina("04040308", parametros)
            ' Permisos changes only Enabled, never Visible, so a hidden button stays hidden and a
            ' shown one may end up greyed out.
            Permisos()
        End If
    End Sub

    Private Sub Permisos()

        Dim dao As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        ' Reads the study id straight from the query string rather than from lblIdEstudio, and
        ' uses the first row of the first table.
        Dim ds As DataSet = dao.ConsultarEstadoEtapa(Request("idEstudio"))

        ' When EstadoE5 is "T", both save buttons are disabled whatever the user's profile.
        If (ds.Tables(0).Rows(0)("EstadoE5") = "T") Then
            btnGuardar.Enabled = False
            btnGuardarAlternativa.Enabled = False
        End If

        Dim daoUser As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' The profile is looked up for the session user in the page's company, and the first row's
        ' idPerfil drives the check below.
        Dim dsUser As DataSet = daoUser.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, lblIdEmpresa.Text, 0)

        Dim idPerfil = dsUser.Tables(0).Rows(0)("idPerfil")

        ' Any of the four compared profile values disables both save buttons; other profiles keep
        ' the state left by the stage check.
        If If(idPerfil = Sesion.perfilEnum.Lider_del_equipo _
                OrElse idPerfil = 17 _
                OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa _
                OrElse idPerfil = 6, True, False) Then
            btnGuardar.Enabled = False
            btnGuardarAlternativa.Enabled = False
        End If

    End Sub

    Private Sub ConsultarIdentificadores(ByVal idEstudioAmenaza As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaDos = _
            LocalizadorServicios.ObtenerServicio( _
                LocalizadorServicios.SistemaGestionRiesgosEtapaDos)


        ' Only the first row of the result is used; the threat label joins the localized
        ' "lblAmenaza" text, the threat id and its description, with the id and description
        ' separated by a hyphen.
        Dim ds As DsEstudioAmenaza = servicio.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
        lblIdEstudio.Text = ds.TblEstudioAmenaza(0).idEstudio
        lblIdEmpresa.Text = ds.TblEstudioAmenaza(0).idEmpresa
        lblDescripcionAmenaza.Text = Me.GetGlobalResourceObject("Idioma", "lblAmenaza") & ":  " & ds.TblEstudioAmenaza(0).idAmenaza & "-" & ds.TblEstudioAmenaza(0).descripcionAmenaza
    End Sub

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaUno = _
            LocalizadorServicios.ObtenerServicio( _
                LocalizadorServicios.SistemaGestionRiesgosEtapaUno)

        Dim ds As DsEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
        ' This is the only place actualizarEstado becomes True, so only an unfinished study lets
        ' the later grid query ask the service to update state.
        If Not ds.TblEstudio(0).terminado Then
            actualizarEstado = True
        End If
    End Sub

    Private Sub LlenarAlternativasTratamiento(ByVal idEmpresa As Integer)
        Dim serviceTratamientosxEmpresa As IConfiguracionElementoSGR = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim daoElementosSGR As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        ' The checkbox list shows every alternative configured for the company, valued by
        ' idAlternativa and labelled with Alternativa.
        Dim AlternativaTratamiento As DsAlternativaTratamiento = serviceTratamientosxEmpresa.ConsultarAlternativaTratamiento(idEmpresa)

        chkAlternativa.DataSource = AlternativaTratamiento
        chkAlternativa.DataValueField = AlternativaTratamiento.TblAlternativaTratamiento.idAlternativaColumn.ColumnName
        chkAlternativa.DataTextField = AlternativaTratamiento.TblAlternativaTratamiento.AlternativaColumn.ColumnName
        chkAlternativa.DataBind()

        ' Uses the idEstudioAmenaza field, so that field must already be set earlier in the
        ' request.
        Dim dsAlternativasSeleccionadas As DsEstudioAmenazaAlternativa = daoElementosSGR.ConsultarAlternativasTratamientoPorAmenaza(idEstudioAmenaza)

        If dsAlternativasSeleccionadas.TblEstudioAmenazaAlternativa.Count > 0 Then
            For Each itemcheckBox As ListItem In chkAlternativa.Items
                ' An exception while comparing an item is swallowed, which leaves that item
                ' unselected and moves on to the next one.
                Try

                    For Each dr As DsEstudioAmenazaAlternativa.TblEstudioAmenazaAlternativaRow In dsAlternativasSeleccionadas.TblEstudioAmenazaAlternativa
                        ' An item is ticked if any saved row for the threat carries its value; for
                        ' example, saved ids 2 and 5 tick the items valued "2" and "5".
                        If dr.idAlternativa = itemcheckBox.Value Then
                            itemcheckBox.Selected = True
                        End If
                    Next
                Catch ex As Exception

                End Try
            Next
        Else
            ' lblAlternativa is set to "0" when the threat has no saved alternatives.
            lblAlternativa.Text = "0"
        End If

    End Sub

    Private Sub LlenarListaAmenazas(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaDos = _
            LocalizadorServicios.ObtenerServicio( _
                LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        ' Si el perfil es clienteMotivador o Clientecontrolador no se puede modificar el estado de la etapa a pendiente.
        Dim Sesion As Sesion = Session(WebCambios.DATOS_SESION)
        ' Net effect: profile 6 always clears the flag, and any other profile keeps the value left
        ' by obtenerNombreEmpresaAndEstudio.
        If Sesion.IdPerfil <> 6 Then
            If (actualizarEstado) Then
                ' Se realiza así para no realizar 2 consultas a la base de datos ya que el servicio de actualización
                ' solo actualiza el estado cuando se encuentra "Terminado" en la base de datos
                actualizarEstado = True
            Else
                actualizarEstado = False
            End If
        Else
            actualizarEstado = False
        End If

        ' The third argument tells the service whether it may update the stage state.
        Dim ds As DsEstudioAmenaza = servicio.ConsultarAmenazasAndRiesgoInherentePorEstudio(idEmpresa, idEstudio, actualizarEstado)

        gvListaAmenazas.DataSource = ds
        ' The column 6 header is rebuilt from two resource strings on every bind, with the second
        ' appended after the first.
        gvListaAmenazas.Columns(6).HeaderText = Me.GetGlobalResourceObject("Idioma", "lblAlternativaManejo") & Me.GetGlobalResourceObject("Idioma", "lblAsterisco")
        gvListaAmenazas.DataBind()
        gvListaAmenazas.Visible = True
    End Sub

    Protected Sub gvListaAmenazas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaAmenazas.RowDataBound
        If (e.Row.RowType = DataControlRowType.DataRow) Then
            ' lblColor's text picks the colours of cell 2; any value other than the four names
            ' leaves the cell unstyled.
            Dim lblColor As Label = e.Row.FindControl("lblColor")
            Dim colorFila As String = lblColor.Text
            Select Case colorFila
                Case "rojo"
                    e.Row.Cells(2).BackColor = Color.Red
                    e.Row.Cells(2).ForeColor = Color.Black
                Case "amarillo"
                    e.Row.Cells(2).BackColor = Color.Yellow
                    e.Row.Cells(2).ForeColor = Color.Black
                Case "naranja"
                    e.Row.Cells(2).BackColor = Color.Orange
                    e.Row.Cells(2).ForeColor = Color.Black
                Case "verde"
                    e.Row.Cells(2).BackColor = Color.Green
                    e.Row.Cells(2).ForeColor = Color.White
            End Select
            ' Muestra o esconde los controles según el valor de amenaza
            '             1 = Si es de Riesgo
            '             0 = Si omitió las preguntas y es sin Riesgo
            '            -1 = Si aún no se ha asignado valor porque faltan preguntas
            Dim _gvRowChkBox As GridViewRow = e.Row.Cells(3).NamingContainer()
            ' A cell's NamingContainer is its GridViewRow, so both variables refer to e.Row; only
            ' the checkbox lookup uses one of them.
            Dim _gvRowLabel As GridViewRow = e.Row.Cells(4).NamingContainer()
            Dim _chkSeleccion As CheckBox = _gvRowChkBox.FindControl("chkAmenaza")
            Dim _lblValorInherente As Label = e.Row.FindControl("lblValorRiesgo")
            Dim _lblSeleccion As Label = e.Row.FindControl("lblSeleccion")

            ' A risk value of "1" shows the checkbox and restores the stored selection:
            ' lblSeleccion "False" unchecks it, and any other text checks it.
            If _lblValorInherente.Text = "1" Then
                ' Si es de Riesgo mostramos el check
                _chkSeleccion.Visible = True
                If _lblSeleccion.Text = "False" Then
                    _chkSeleccion.Checked = False
                Else
                    _chkSeleccion.Checked = True
                End If
            Else
                ' Si no tiene alternativa de manejo se justifica como tal, por eso no se dejan marcar el checkbox
                _chkSeleccion.Checked = True
            End If


            ' Hay un label al que se le asigna "Si" o "No" por valor True o False de terminado, se muestra solo uno
            Dim lblSi As Label = e.Row.FindControl("lblSi")
            Dim lblTerminado As Label = e.Row.FindControl("lblTerminado")

            ' Only the text "True" yields the localized yes, and anything else, including empty,
            ' yields no; VerificarEstado later compares against that no text.
            If (lblSi.Text = Boolean.TrueString) Then
                lblTerminado.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblSi"))
            Else
                lblTerminado.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))
            End If
        End If
    End Sub

    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim servicio As ISistemaGestionRiesgosEtapaDos = _
            LocalizadorServicios.ObtenerServicio( _
                LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim ds As DsEstudioAmenaza = New DsEstudioAmenaza
        Dim indice As Integer = 0
        ' One dataset row is added for each data row, checked or not, so indice always points at
        ' the row just added; three rows with the middle one unchecked give seleccion True, False,
        ' True.
        For Each _gvr As GridViewRow In gvListaAmenazas.Rows
            If _gvr.RowType = DataControlRowType.DataRow Then
                Dim _chkSeleccion As CheckBox = _gvr.FindControl("chkAmenaza")
                Dim _lblSeleccion As Label = _gvr.FindControl("lblSeleccion")
                Dim _lblAlternativa As Label = _gvr.FindControl("lblAlternativa")
                Dim _lblId As Label = _gvr.FindControl("lblIdEstudioAmenaza")

                If _chkSeleccion.Checked = True Then
                    ds.TblEstudioAmenaza.AddTblEstudioAmenazaRow(ds.TblEstudioAmenaza.NewTblEstudioAmenazaRow)
                    ds.TblEstudioAmenaza(indice).idEstudioAmenaza = _lblId.Text
                    ds.TblEstudioAmenaza(indice).seleccion = _chkSeleccion.Checked
                End If

                If _chkSeleccion.Checked = False Then
                    ds.TblEstudioAmenaza.AddTblEstudioAmenazaRow(ds.TblEstudioAmenaza.NewTblEstudioAmenazaRow)
                    ds.TblEstudioAmenaza(indice).idEstudioAmenaza = _lblId.Text
                    ds.TblEstudioAmenaza(indice).seleccion = _chkSeleccion.Checked
                End If
                indice = indice + 1
            End If
        Next

        Try
            ' The service is called only when the grid had data rows, but the state checks below
            ' run either way.
            If ds.TblEstudioAmenaza.Count > 0 Then servicio.GuardarSeleccionAmenazas(ds)
            ' The limit "0404031001" becomes the end node written when every row reads as
            ' finished.
            VerificarEstado("0404031001")
            ValidaSeleccion()
            lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = True
            ' On success both save buttons stay hidden until the page is loaded again.
            btnGuardar.Visible = False
            btnGuardarAlternativa.Visible = False
        Catch ex As ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
            btnGuardar.Visible = True
            btnGuardarAlternativa.Visible = False
        End Try
    End Sub

    Protected Sub btnGuardarAlternativa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardarAlternativa.Click
        Dim servicio As ISistemaGestionRiesgosEtapaDos = _
            LocalizadorServicios.ObtenerServicio( _
                LocalizadorServicios.SistemaGestionRiesgosEtapaDos)

        Dim ds As DsEstudioAmenazaAlternativa = New DsEstudioAmenazaAlternativa
        Dim indice As Integer = 0
        Dim idAlternativa As Integer
        ' The field is reset on every request, so it is read back from the hidden label filled on
        ' first load.
        idEstudioAmenaza = lblIdEstudioAmenaza.Text
        Dim valido As Boolean = False
        For Each itemcheckBox As ListItem In chkAlternativa.Items
            ' A row is added for every alternative, so unselected ones are also sent with
            ' seleccion False; three alternatives with the second ticked give False, True, False.
            ds.TblEstudioAmenazaAlternativa.AddTblEstudioAmenazaAlternativaRow(ds.TblEstudioAmenazaAlternativa.NewTblEstudioAmenazaAlternativaRow)
            If (itemcheckBox.Selected) Then
                idAlternativa = itemcheckBox.Value
                ds.TblEstudioAmenazaAlternativa(indice).idEstudioAmenaza = idEstudioAmenaza
                ds.TblEstudioAmenazaAlternativa(indice).idAlternativa = idAlternativa
                ds.TblEstudioAmenazaAlternativa(indice).seleccion = itemcheckBox.Selected
                valido = True
            Else
                idAlternativa = itemcheckBox.Value
                ds.TblEstudioAmenazaAlternativa(indice).idEstudioAmenaza = idEstudioAmenaza
                ds.TblEstudioAmenazaAlternativa(indice).idAlternativa = idAlternativa
                ds.TblEstudioAmenazaAlternativa(indice).seleccion = itemcheckBox.Selected
            End If
            indice = indice + 1
        Next

        Try
            ' Nothing is sent when no alternative is ticked and the warning label is shown
            ' instead, yet the grid refresh and state check below still run.
            If valido = True Then
                servicio.GuardarAlternativaTratamientoAmenaza(ds)
                lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True
                btnGuardarAlternativa.Visible = False
                btnGuardar.Visible = False
                lblSinSeleccion.Visible = False
            Else
                lblSinSeleccion.Visible = True
            End If

        Catch ex As ExceptionLogicaNegocio
            lblExito.Text = ex.Message
            lblExito.Visible = True
            btnGuardarAlternativa.Visible = True
            ' On a business error the method returns before the grid refresh, so the stage state
            ' is not recomputed.
            Exit Sub
        End Try

        ' On this postback actualizarEstado is still False, so the service is asked not to update
        ' state.
        LlenarListaAmenazas(lblIdEmpresa.Text, lblIdEstudio.Text)
        VerificarEstado("0404031001")
    End Sub

    Private Sub ValidaSeleccion()
        Dim dao As DaoEstudioAmenaza = New DaoEstudioAmenaza
        ' Queries DaoEstudioAmenaza directly rather than going through the service, passing only
        ' the company and the study.
        Dim ds As DsEstudioAmenaza = dao.ConsultarAmenazasAndRiesgoInherentePorEstudio(lblIdEmpresa.Text, lblIdEstudio.Text)

        Dim contadorCero As Integer = 0
        Dim contadorFilas As Integer
        contadorFilas = ds.Tables(0).Rows.Count
        For Each dr As DataRow In ds.Tables(0).Rows
            ' Any row with inherent risk above 1 hides lblSinRiesgo and ends the check at once.
            If (dr("riesgoInherente") > 1) Then
                lblSinRiesgo.Visible = False
                Exit Sub
            ElseIf (dr("riesgoInherente") = 1 And Not dr("seleccion")) Then
                ' Counts rows with inherent risk 1 that are not selected; rows with lower risk add
                ' only to contadorFilas.
                contadorCero = contadorCero + 1
            End If
        Next

        ' True only when every row is an unselected risk-1 row: 3 such rows give 3 = 3, while one
        ' risk-0 row among 3 gives 2 and nothing happens. An empty table gives 0 = 0 and takes
        ' this branch.
        If (contadorCero = contadorFilas) Then
            Dim dao2 As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
            lblSinRiesgo.Visible = True
            btnGuardar.Visible = True
            ' Writes the same state as the unfinished path of VerificarEstado, with node
            ' "04040308" as both start and end.
            dao2.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "04040308", "04040308")
        End If

    End Sub

    Protected Sub gvListaAmenazas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaAmenazas.RowCommand

        lblEscenarioSinAmenaza.Visible = False

        If e.CommandName = "EDITAR" Then
            ' Reloads this page for the clicked threat; CommandArgument becomes IdEstudioAmenaza,
            ' which switches the first load into alternatives mode.
            Response.Redirect("SeleccionarAlternativaTratamientoEtapa2.aspx?IdEstudioAmenaza=" & e.CommandArgument & "&IdEmpresa=" & _
            lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReportes.Click
        ' Passes the same company, study and user ids on to the stage report page.
        Response.Redirect("../Reportes/Etapa2/ReporteAmenazasEstudio.aspx?IdEmpresa=" & lblIdEmpresa.Text & _
                              "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub

    Private Sub VerificarEstado(Optional ByVal MenuLimite As String = "")

        Dim estadoTerminado As Boolean = True
        ' Scans the grid as last bound or as restored from view state; the first row whose
        ' lblTerminado equals the localized no marks the stage unfinished.
        For Each gvRow As GridViewRow In gvListaAmenazas.Rows
            Dim lblTerminado As Label = gvRow.FindControl("lblTerminado")
            If (lblTerminado.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNo"))) Then
                estadoTerminado = False
                Exit For
            End If
        Next

        Dim dao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao

        If estadoTerminado = False Then
            btnReportes.Enabled = False
            ' In the unfinished case, reports are disabled and the state is written with
            ' "04040308" as both nodes.
            dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "04040308", "04040308")
        Else
            Dim nodoRapido As String = dao.UltimoMenuTerminado(lblIdEstudio.Text, lblIdEmpresa.Text)
            ' A plain string comparison, which for digit codes of equal length matches numeric
            ' order: "0404031002" is kept, while "040403" falls back to "0404031001".
            Dim Nodo As String = IIf(nodoRapido > "0404031001", nodoRapido, "0404031001")

            If Not MenuLimite = "" Then
                ' Any non-empty limit replaces the computed node.
                Nodo = MenuLimite
            End If

            dao.ActualizarEstados(lblIdEmpresa.Text, lblIdEstudio.Text, "T", "040403", Nodo)
            ValidaSeleccion()
            Dim CabeceraMaestra As EncabezadoAudap = Me.Master
            ' The menu is reloaded after the state update so that it shows the new states.
            CabeceraMaestra.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, lblIdEstudio.Text, lblIdEmpresa.Text)

            btnReportes.Enabled = True
        End If
    End Sub
End Class
