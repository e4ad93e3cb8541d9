Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio


''' <summary>
''' Web page where an auditor marks which risk categories of a study are critical. The first load
''' fills the grid from the source that matches how the study was prioritized, records progress in
''' the site map, and sets the state of the save and notes buttons; the save button sends the whole
''' selection to the stage-two service.
''' </summary>
Public Class SeleccionRiesgosCriticos
    Inherits BasePage

    ''' <summary>
    ''' Runs only on the first request. The IDs are copied into labels first because every later
    ''' step reads the labels, not the query string. ValidaEstado runs before CargarMenu, so the
    ''' menu states it writes are already stored when the menu loads.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudio.Text = Request("IdEstudio")
            ' A missing or non-numeric IdEstudio makes CInt throw here, before any other step
            ' runs.
            obtenerNombreEmpresaAndEstudio(CInt(lblIdEstudio.Text))
            ValidaEstado()
            Dim myMaster As EncabezadoAudap
            myMaster = Master
            myMaster.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            myMaster.RutaPagina("04040303", "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text)
            ValidarsiExistenToDos()
            Permisos()
        End If
    End Sub

    ''' <summary>
    ''' Each of its two checks can only disable the save button, never enable it, so the button is
    ''' disabled if either check matches. Both checks read row 0 of their query without checking the
    ''' row count, so an empty result throws.
    ''' </summary>
    Private Sub Permisos()
        'EJECUTAR AUDITORIA - ETAPA 2 - SELECCION RIESGOS CRITICOS
        'Validar si la etapa 5 esta terminada para mostrar o no el boton guardar.
        Dim dsCierreEtapa As DataSet
        Dim daoCierreEtapa As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        dsCierreEtapa = daoCierreEtapa.ConsultarEstadoEtapa(CInt(Request("idEstudio")))
        ' "T" in EstadoE5 means stage 5 is closed, so the selection can no longer be saved.
        If dsCierreEtapa.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            btnGuardar.Enabled = False
        End If

        'EJECUTAR AUDITORIA - ETAPA 2 - SELECCION RIESGOS CRITICOS
        Dim ds As DataSet
        Dim dao As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        dao = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ds = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil As Object
        idPerfil = ds.Tables(0).Rows(0).Item("idPerfil")
        ' Four profile values, two given by enum and two as raw numbers, make the page read-only
        ' for the user in the session within this company.
        If idPerfil = Sesion.perfilEnum.Lider_del_equipo OrElse idPerfil = 17 OrElse idPerfil = Sesion.perfilEnum.Gestor_de_empresa OrElse idPerfil = 6 Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Colors the notes button red when any note is still pending ("P") and green otherwise.
    ''' Consultants and profile 17 see only their own notes, because the auditor query also receives
    ''' the session user's ID. All other profiles use the supervisor query, which has no user
    ''' filter.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim dsnotas As DataSet
        Dim hayPendientes As Boolean = False
        Dim daodsnotas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim ds As DataSet
        Dim dao As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        dao = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ds = dao.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)
        If ds.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor _
        Or ds.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dsnotas = daodsnotas.ConsultarnotasAuditor(Request("idEstudio"),
                                                       Request("idEmpresa"),
                                                       Request("id"),
                                                       0,
                                                       CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario) 'Estado pendiente a realizar
        Else
            dsnotas = daodsnotas.ConsultarnotasSupervisor(Request("idEstudio"),
                                                          Request("idEmpresa"),
                                                          Request("id"),
                                                          0) 'Estado pendiente a realizar
        End If


        For Each drdsnotas As DataRow In dsnotas.Tables(0).Rows
            ' Trim allows for a padded "P". The loop stops at the first pending note, since one is
            ' enough to turn the button red.
            If Trim(drdsnotas.Item("estado")) = "P" Then
                hayPendientes = True
                Exit For
            End If
        Next

        If hayPendientes = True Then
            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else
            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If


    End Sub

    ''' <summary>
    ''' Fills the name labels and picks the category source code for LlenarCategoriasRiesgoEstudio.
    ''' If an audit row has a non-empty idTrabajo, it uses "P" with that row's fiscal year and work
    ''' ID. Otherwise, when evaluacionDelphy is set, False gives "C" and True gives "D". When it is
    ''' null, "S" is used. For example, no audit row and evaluacionDelphy = False gives "C".
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        'Llena el label con el nombre de la empresa y del estudio que se están trabajando
        Dim ServicioConsultaEstudio = CType(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaUno), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)
        Dim DsEstudios = ServicioConsultaEstudio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = DsEstudios.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = DsEstudios.TblEstudio.Item(0).nombreEmpresa

        Dim daoAuditoria As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoAuditoriaEstudio
        Dim ds As DataSet
        ' The two empty strings leave the last two query arguments blank. Only row 0 of the result
        ' is read below.
        ds = daoAuditoria.ConsultarAuditoriaEstudio(CInt(lblIdEmpresa.Text), idEstudio, "", "")

        If ds.Tables(0).Rows.Count > 0 Then
            Dim idTrabajo As String = ""
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idTrabajo")) Then
                ' A DBNull idTrabajo stays "", which sends the study down the Delphi/Churman
                ' branches instead of "P".
                idTrabajo = ds.Tables(0).Rows(0).Item("idTrabajo")
            End If
            If idTrabajo <> "" Then 'si el estudio ya está matriculado en un plan de trabajo se traen las categorias de riesgo del eetudio seleccionado durante la priorización dentro del plan de trabajo.
                ' idTrabajo is a String passed to an Integer parameter, so it is converted
                ' implicitly and must be numeric.
                LlenarCategoriasRiesgoEstudio(idEstudio, "P", ds.Tables(0).Rows(0).Item("annoFiscal"), idTrabajo)
            ElseIf Not DsEstudios.TblEstudio.Item(0).IsevaluacionDelphyNull() Then
                If DsEstudios.TblEstudio.Item(0).evaluacionDelphy = False Then
                    ' Only on this path, a failure of the Churman query is absorbed and the study
                    ' is treated as not yet prioritized ("S").
                    Try
                        LlenarCategoriasRiesgoEstudio(idEstudio, "C", 0, 0)
                    Catch
                        LlenarCategoriasRiesgoEstudio(idEstudio, "S", 0, 0)
                    End Try
                Else
                    LlenarCategoriasRiesgoEstudio(idEstudio, "D", 0, 0)
                End If

            Else
                If DsEstudios.TblEstudio.Item(0).IsevaluacionDelphyNull() Then
                    LlenarCategoriasRiesgoEstudio(idEstudio, "S", 0, 0)
                End If
            End If
        Else
            If Not DsEstudios.TblEstudio.Item(0).IsevaluacionDelphyNull() Then
                If DsEstudios.TblEstudio.Item(0).evaluacionDelphy = False Then
                    LlenarCategoriasRiesgoEstudio(idEstudio, "C", 0, 0)
                Else
                    LlenarCategoriasRiesgoEstudio(idEstudio, "D", 0, 0)
                End If
            Else
                LlenarCategoriasRiesgoEstudio(idEstudio, "S", 0, 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps the method code to one of four queries and binds the result to the grid. Every caller
    ''' on this page passes "C", "D", "S" or "P". Any other code would bind Nothing.
    ''' </summary>
    Private Sub LlenarCategoriasRiesgoEstudio(ByVal idEstudio As Integer, ByVal metodoUsadoEnPriorizacion As String, ByVal ano As Integer, ByVal idAuditoria As Integer)

        'Adiciona las categorias de riesgo asociadas al estudio en el grid para que sean seleccionables por parte del auditor
        Dim servicioCategoriaRiesgoEstudio = CType(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaDos), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos)

        Dim DsEstudioCategorias As LogicaNegocio.DsEstudioCategoria = Nothing
        Select Case metodoUsadoEnPriorizacion
            Case "C"
                'Los estudios existentes ya realizaron la priorización de Churman
                DsEstudioCategorias = servicioCategoriaRiesgoEstudio.ConsultarCategoriasDeRiesgoSegunPriorizacionPorChurman(idEstudio, CInt(lblIdEmpresa.Text))
            Case "D"
                'Estudios realizados desde la nueva versión de delphy
                DsEstudioCategorias = servicioCategoriaRiesgoEstudio.ConsultarCategoriasDeRiesgoSegunPriorizacion(idEstudio)
            Case "S"
                'Estudios nuevos todavia no inician la etapa de priorización
                DsEstudioCategorias = servicioCategoriaRiesgoEstudio.ConsultarCategoriasDeRiesgoSinRealizarPriorizacion(idEstudio)
            Case "P"
                Dim daoCategoriasEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoCategoriaRiesgoEstudio
                Dim rs As DataSet
                ' Unlike the other cases, this one goes straight to the DAO with the company,
                ' fiscal year and work ID. The untyped DataSet it returns is then assigned to the
                ' typed variable.
                rs = daoCategoriasEstudio.ConsultarCategoriaPriorizadaEnPlaneacion(lblIdEmpresa.Text, ano, idAuditoria, idEstudio)
                DsEstudioCategorias = rs
        End Select

        Me.gvListaCategoriaCricica.DataSource = DsEstudioCategorias
        Me.gvListaCategoriaCricica.DataBind()
        Me.gvListaCategoriaCricica.Visible = True


    End Sub

    ''' <summary>
    ''' Uses hidden labels in each data row. A saved selection of "True" pre-checks the box. A
    ''' "False" row at position "3" makes the save button visible. Positions "1" and "2" change
    ''' nothing. Comparisons are exact text, so "true" or " 3" would not match.
    ''' </summary>
    Protected Sub gvListaCategoriaCricica_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCategoriaCricica.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim seleccionCategoria As CheckBox = e.Row.FindControl("chkCategoriaCritica")
            Dim idSeleccion As Label = e.Row.FindControl("lblSeleccionCategoria")
            Dim posicion As Label = e.Row.FindControl("lblPosicionCategoria")

            If idSeleccion.Text = "False" Then


                If posicion.Text = "1" Or posicion.Text = "2" Or posicion.Text = "3" Then

                    If posicion.Text = "3" Then
                        btnGuardar.Visible = True
                    End If

                End If
            ElseIf idSeleccion.Text = "True" Then
                seleccionCategoria.Checked = True
            End If

        End If


    End Sub

    ''' <summary>
    ''' Returns True as soon as one row's box is checked. An empty grid gives False.
    ''' </summary>
    Private Function HayEleccion() As Boolean

        Dim entro As Boolean = False
        For Each fila As GridViewRow In gvListaCategoriaCricica.Rows
            If CType(fila.FindControl("chkCategoriaCritica"), CheckBox).Checked Then
                entro = True
                Exit For
            End If
        Next
        Return entro

    End Function

    ''' <summary>
    ''' If any category of the study is already saved as selected, the range from "040403" up to the
    ''' later of the last finished menu and "04040304" is marked "T". Otherwise only "04040301" to
    ''' "04040303" is marked. Both branches pass state "T" and differ only in the range.
    ''' </summary>
    Private Sub ValidaEstado()
        Dim daoEstudio As Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoCategoriaRiesgoEstudio
        daoEstudio = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoCategoriaRiesgoEstudio
        Dim ds As DataSet
        ds = daoEstudio.ConsultarCategoriaRiesgoSeleccionado(CInt(lblIdEstudio.Text))

        Dim siteMapDao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
        If ds.Tables(0).Rows.Count > 0 Then 'Si existe es porque este sub-proceso ya fue guardado y se actualiza su estado a Terminado
            Dim ultimoMenu As String = siteMapDao.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            Dim ultimoMenuEstado As String
            ' This is a plain string comparison, which orders these same-length codes correctly.
            ' For example, "04040306" > "04040304" keeps "04040306", and "04040302" falls back to
            ' "04040304". IIf evaluates both arguments, which here are just strings.
            ultimoMenuEstado = IIf(ultimoMenu > "04040304", ultimoMenu, "04040304") 'PROCESO EXAMINAR DESEMPEÑO DE LA GESTIÓN AUDITOR
            siteMapDao.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "040403", ultimoMenuEstado) 'PROCESO EXAMINAR DESEMPEÑO DE LA GESTIÓN AUDITOR

        Else 'Se actualiza el estado del menu a Pendiente
            siteMapDao.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "04040301", "04040303") 'PROCESO EXAMINAR DESEMPEÑO DE LA GESTIÓN AUDITOR
        End If
    End Sub


    ''' <summary>
    ''' Returns silently when the grid is empty or nothing is checked. Otherwise it saves the
    ''' selection, shows the message, hides the button, marks the range up to "04040304" as finished
    ''' and reloads the menu. If saving throws, the exception propagates and none of the later steps
    ''' run.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click

        If gvListaCategoriaCricica.Rows.Count = 0 Then
            Exit Sub
        Else
            If Not HayEleccion() Then
                Exit Sub
            Else
                GuardarCategoriasCriticas()

                'Se muestra el mensaje de exito y se actualiza el estado de la etapa a Terminado
                lblExito.Text = String.Format(CStr(Me.GetGlobalResourceObject("Idioma", "lblExito")))
                lblExito.Visible = True

                btnGuardar.Visible = False
                Dim sitemapdao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
                sitemapdao.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "04040301", "04040304") 'PROCESO DE RIESGOS PRIORIZADOS POR EL EQUIPO AUDITOR

                Dim myMaster As EncabezadoAudap
                myMaster = Master
                myMaster.CargarMenu("0404", 6, "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & lblIdEstudio.Text, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))

            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends every data row, checked or not, so the service receives the full selection state and
    ''' not just the chosen categories. Both selection columns get the same checkbox value.
    ''' </summary>
    Protected Sub GuardarCategoriasCriticas()
        '------Su id = 0 - No ha sido priorizada-------------------------------
        '------Su id > 0 - Se obtiene su valor de la columna-------------------
        Dim DsEstudioCategorias As New LogicaNegocio.DsEstudioCategoria
        ' contFilas always equals the index of the row just added, because rows are only added
        ' inside this loop and the counter rises once per added row.
        Dim contFilas As Integer = 0

        'GUARDA LA SELECCIÓN DE LAS CATEGORIAS CRITICAS QUE HA SELECCIONADO EL AUDITOR
        For Each myrow As GridViewRow In Me.gvListaCategoriaCricica.Rows

            If myrow.RowType = DataControlRowType.DataRow Then

                Dim seleccionCategoria As CheckBox = myrow.FindControl("chkCategoriaCritica")
                Dim lblIdEstudioCategorias As Label = myrow.FindControl("lblIdEstudioCategoria")

                DsEstudioCategorias.TblEstudioCategoria.AddTblEstudioCategoriaRow(DsEstudioCategorias.TblEstudioCategoria.NewTblEstudioCategoriaRow)

                ' Text "0" is stored as 0, meaning not yet prioritized. Any other text must be
                ' numeric or CInt throws.
                If lblIdEstudioCategorias.Text <> "0" Then
                    DsEstudioCategorias.TblEstudioCategoria.Item(contFilas).idEstudioCategoria = CInt(lblIdEstudioCategorias.Text)
                Else
                    DsEstudioCategorias.TblEstudioCategoria.Item(contFilas).idEstudioCategoria = 0
                End If
                DsEstudioCategorias.TblEstudioCategoria.Item(contFilas).idEmpresa = CInt(lblIdEmpresa.Text)
                DsEstudioCategorias.TblEstudioCategoria.Item(contFilas).seleccionCategoria = seleccionCategoria.Checked
                DsEstudioCategorias.TblEstudioCategoria.Item(contFilas).seleccionado = seleccionCategoria.Checked()
                DsEstudioCategorias.TblEstudioCategoria.Item(contFilas).idEstudio = CInt(lblIdEstudio.Text)

                contFilas = contFilas + 1
            End If
        Next

        Dim servicioCategoriaRiesgoEstudio = CType(LogicaNegocio.LocalizadorServicios.ObtenerServicio(LogicaNegocio.LocalizadorServicios.SistemaGestionRiesgosEtapaDos), LogicaNegocio.SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaDos)

        ' On a business exception the button is made visible again before rethrowing, because the
        ' caller would otherwise have hidden it. Other exception types propagate without that
        ' reset.
        Try
            servicioCategoriaRiesgoEstudio.GuardarRiesgosCriticos(DsEstudioCategorias)
        Catch ex As LogicaNegocio.ExceptionLogicaNegocio
            btnGuardar.Visible = True
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' With an empty grid the click does nothing. Otherwise it opens the stage-two report for the
    ''' same company, study and user.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        'Llamado al correspondiente reporte
        If gvListaCategoriaCricica.Rows.Count > 0 Then

            Response.Redirect("../Reportes/Etapa2/ReporteRiesgosCriticosAplicablesAlEGR.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario"))

        End If
    End Sub

    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' Passes on the same "id" request value that ValidarsiExistenToDos used, so the notes list
        ' matches the notes that colored the button.
        Response.Redirect("~\audEjecutarAuditoria\EjecutarAuditoriaE2\ListarNotasAuditor.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
