Imports System.Web.UI.WebControls
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Edit page for the process characterization. The first load fills the menu, areas and process
''' fields. The save sends the process row and the area links together, but only when at least one
''' area is checked.
''' </summary>
Public Class CaracterizacionProcesoB
    Inherits BasePage

    ''' <summary>
    ''' idEmpresa and idEstudio are restored from labels on every request. idTipoEstudio and
    ''' idProceso are set only on the first load, and idProceso is kept through lblIdProceso.
    ''' </summary>
    Private idEmpresa As Integer
    Private idEstudio As Integer
    Private idTipoEstudio As Integer
    Private idTipoEscenario As Integer
    Private idProceso As Integer
    ''' <summary>
    ''' Set by GuardarCaracterizacion and read by btnGuardar_Click in the same request.
    ''' </summary>
    Private guardado As Boolean = False

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Hidden at the start of every request, so error messages appear only for the save in the
        ' current postback.
        ucErroresLN.Visible = False

        If Not IsPostBack Then
            ' The study row is read directly through the data layer to put idTipoEstudio into the
            ' menu query string. A missing row raises an exception before the menu is loaded.
            Dim daoe As Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio = New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio()

            Dim idb As Com.Alvozo.AccesoDatos.IDataBase = _
               Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio( _
               Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos.DataBase)

            Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio = daoe.ConsultarDatosPoridEstudio(Request("idEstudio"), idb)


            Dim masterPage As EncabezadoAudap = CType(Master, EncabezadoAudap)

            Dim pagina As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & _
                            "&idEstudio=" & Request("idEstudio") & "&idTipoEstudio=" & dsEstudio.TblEstudio(0).idTipoEstudio

            ' Loads the menu with the query string built above, which includes idTipoEstudio.
            masterPage.CargarMenu("0404", 8, pagina, Request("idEstudio"), Request("IdEmpresa"))
            masterPage.RutaPagina("04040202", pagina)

            If Not IsNothing(Request("IdEmpresa")) Then
                idEmpresa = Request("IdEmpresa")
            End If

            ' Everything that depends on the study runs only when IdEstudio is present.
            If Not IsNothing(Request("IdEstudio")) Then
                idEstudio = Request("IdEstudio")

                ' Types 2, 3 and 4 each show one caption label. Any other value shows none.
                ' ObtenerTipoEstudio also fills the name labels.
                idTipoEstudio = ObtenerTipoEstudio(idEstudio)
                If idTipoEstudio = 2 Then
                    lblCaracterizacionProceso.Visible = True
                ElseIf idTipoEstudio = 3 Then
                    lblCaracterizacionIT.Visible = True
                ElseIf idTipoEstudio = 4 Then
                    lblCaracterizacionTI.Visible = True
                End If

                ' LlenarDatosAreas reads the idEstudio field assigned just above. Calling it
                ' earlier would query study 0.
                LlenarDatosAreas(idEmpresa)

                ' The process id comes from the first process row of the study. A study with no
                ' process raises an exception here.
                idProceso = ConsultarProceso(idEstudio)
                CargarProceso(idProceso)

                ' Sets the same name labels that ObtenerTipoEstudio already filled.
                obtenerNombreEmpresaAndEstudio(idEstudio)
            End If

            lblIdEmpresa.Text = Request("IdEmpresa")
            lblIdEstudio.Text = Request("IdEstudio")
            ' The save reads the process id from lblIdProceso, because the idProceso field is zero
            ' on postbacks.
            lblIdProceso.Text = idProceso

            ' Unlike the application page, the permission check runs only on the first load here.
            validarPermisos()
        End If

        ' Runs on every request. An empty label leaves the field at 0.
        If lblIdEmpresa.Text <> "" Then
            idEmpresa = lblIdEmpresa.Text
        End If

        If lblIdEstudio.Text <> "" Then
            idEstudio = lblIdEstudio.Text
        End If

    End Sub

    ''' <summary>
    ''' Disables btnGuardar for the listed profiles, or when EstadoE5 is "T". It redirects to the
    ''' no-permission page when the user has no profile row for the company.
    ''' </summary>
    Sub validarPermisos()

        Dim daoe As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas()
        Dim dsEstadoE5 As DataSet = daoe.ConsultarEstadoEtapa(Request("idEstudio"))

        Dim dao As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        Dim ds As DataSet
        ' When the session entry is missing, datosSesion is Nothing and reading IdUsuario on the
        ' next line throws a NullReferenceException.
        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        ' CInt runs before the call, so a non-numeric idEmpresa throws here.
        ds = dao.PerfilUsuario(CInt(datosSesion.IdUsuario), CInt(Request("idEmpresa")), 0)

        If ds.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Only the first profile row is checked. Or evaluates every operand, so dsEstadoE5 must
        ' also have a first row.
        If ds.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or ds.Tables(0).Rows(0)("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or ds.Tables(0).Rows(0)("idPerfil") = 17 Or dsEstadoE5.Tables(0).Rows(0)("EstadoE5") = "T" Then
            btnGuardar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns idTipoEstudio as Object, since no return type is declared. As a side effect it fills
    ''' the company and study name labels.
    ''' </summary>
    Private Function ObtenerTipoEstudio(ByVal IdEstudio As Integer)

        Dim sistema As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
         DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio = sistema.CargarEstudio(IdEstudio)
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        Return dsEstudio.TblEstudio(0).idTipoEstudio
    End Function

    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        Dim sistema As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
          DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        Dim dsEstudio As Com.Alvozo.LogicaNegocio.DsEstudio = sistema.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Returns the idProceso of the first process row of the study, as Object.
    ''' </summary>
    Private Function ConsultarProceso(ByVal IdEstudio As Integer)

        Dim sistema As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
         DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        Dim dsProceso As Com.Alvozo.LogicaNegocio.DsProceso = sistema.ConsultarProceso(IdEstudio)
        Return dsProceso.TblProceso(0).idProceso

    End Function

    ''' <summary>
    ''' The study id comes from the idEstudio field, which Page_Load must set before calling this
    ''' method.
    ''' </summary>
    Private Sub LlenarDatosAreas(ByVal idEmpresa As Integer)

        Dim sistema As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
            DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        Dim dsListadoAreas As Com.Alvozo.LogicaNegocio.DsEstudioArea
        dsListadoAreas = sistema.ConsultarAreasEstudios(idEstudio, idEmpresa)

        ' No rows hides the grid and shows lblNoArea. Otherwise the grid is bound.
        If (dsListadoAreas.Tables(0).Rows.Count <= 0) Then
            gvListaArea.Visible = False
            lblNoArea.Visible = True
        Else
            gvListaArea.DataSource = dsListadoAreas
            gvListaArea.DataBind()
            gvListaArea.Visible = True
            lblNoArea.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Pre-checks the rows whose lblIdEstudioArea is not "0", meaning areas already linked to the
    ''' study. It runs only during DataBind on the first load.
    ''' </summary>
    Protected Sub gvListaArea_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaArea.RowDataBound

        If e.Row.RowType = DataControlRowType.DataRow Then

            Dim ChArea As CheckBox = CType(e.Row.FindControl("chkArea"), CheckBox)
            Dim IdEstudioArea As Label = CType(e.Row.FindControl("lblIdEstudioArea"), Label)
            If IdEstudioArea.Text <> "0" Then
                ChArea.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each nullable column gives empty text when it is null and its value otherwise. Each pair of
    ''' Ifs is mutually exclusive, so one assignment runs per field.
    ''' </summary>
    Protected Sub CargarProceso(ByVal idProceso As Integer)

        Dim sistema As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
          DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        Dim dsProceso As Com.Alvozo.LogicaNegocio.DsProceso
        dsProceso = sistema.CargarProceso(idProceso)

        If dsProceso.TblProceso(0).IsrequerimientoClienteNull Then
            txtRequisitoCliente.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsrequerimientoClienteNull Then
            txtRequisitoCliente.Text = dsProceso.TblProceso(0).requerimientoCliente
        End If

        If dsProceso.TblProceso(0).IsrequerimientoLegalNull Then
            txtRequisitoLegal.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsrequerimientoLegalNull Then
            txtRequisitoLegal.Text = dsProceso.TblProceso(0).requerimientoLegal
        End If

        If dsProceso.TblProceso(0).IsrequerimientoEmpresaNull Then
            txtRequisitoEmpresa.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsrequerimientoEmpresaNull Then
            txtRequisitoEmpresa.Text = dsProceso.TblProceso(0).requerimientoEmpresa
        End If


        If dsProceso.TblProceso(0).IsindicadorNull Then
            txtIndicador.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsindicadorNull Then
            txtIndicador.Text = dsProceso.TblProceso(0).indicador
        End If


        If dsProceso.TblProceso(0).IsrecursoNull Then
            txtRecurso.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsrecursoNull Then
            txtRecurso.Text = dsProceso.TblProceso(0).recurso
        End If

        If dsProceso.TblProceso(0).IsmetodoSeguimientoNull Then
            txtMetodoS.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsmetodoSeguimientoNull Then
            txtMetodoS.Text = dsProceso.TblProceso(0).metodoSeguimiento
        End If

        If dsProceso.TblProceso(0).IsprocesoApoyoNull Then
            txtProcesoS.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsprocesoApoyoNull Then
            txtProcesoS.Text = dsProceso.TblProceso(0).procesoApoyo
        End If

        If dsProceso.TblProceso(0).IsdocumentacionEstudioNull Then
            txtDocumentacion.Text = ""
        End If
        If Not dsProceso.TblProceso(0).IsdocumentacionEstudioNull Then
            txtDocumentacion.Text = dsProceso.TblProceso(0).documentacionEstudio
        End If

    End Sub

    ''' <summary>
    ''' The save runs only when every server validator passes. Menu states are updated only when
    ''' guardado was set.
    ''' </summary>
    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGuardar.Click

        If Page.IsValid Then
            GuardarCaracterizacion()
            If guardado Then
                'Cargar menú
                Dim masterPage As EncabezadoAudap = CType(Master, EncabezadoAudap)
                Dim dao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao

                ' Marks the menu range ending at 04040202 as "T" and then reloads the menu so this
                ' response shows the change.
                dao.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040202")
                Dim pagina As String = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & _
               "&idUsuario=" & Request("idUsuario")
                masterPage.CargarMenu("0404", 8, pagina, Request("idEstudio"), Request("idEmpresa"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one process row from the text boxes, plus one area row per grid row that is checked
    ''' or already linked. Both go to the service only when at least one row is checked.
    ''' </summary>
    Protected Sub GuardarCaracterizacion()

        'Datos de caracterización del proceso

        Dim dsProceso As New Com.Alvozo.LogicaNegocio.DsProceso
        dsProceso.TblProceso.AddTblProcesoRow(dsProceso.TblProceso.NewTblProcesoRow)
        ' The process id comes from lblIdProceso, which was filled on the first load and converted
        ' implicitly to Integer.
        dsProceso.TblProceso(0).idProceso = lblIdProceso.Text
        dsProceso.TblProceso(0).idEstudio = lblIdEstudio.Text
        dsProceso.TblProceso(0).requerimientoCliente = txtRequisitoCliente.Text
        dsProceso.TblProceso(0).requerimientoLegal = txtRequisitoLegal.Text
        dsProceso.TblProceso(0).requerimientoEmpresa = txtRequisitoEmpresa.Text
        dsProceso.TblProceso(0).indicador = txtIndicador.Text
        dsProceso.TblProceso(0).recurso = txtRecurso.Text
        dsProceso.TblProceso(0).metodoSeguimiento = txtMetodoS.Text
        dsProceso.TblProceso(0).procesoApoyo = txtProcesoS.Text
        dsProceso.TblProceso(0).documentacionEstudio = txtDocumentacion.Text

        'Datos de las areas del estudio
        Dim dsListaArea As New DsEstudioArea()
        Dim ChArea As CheckBox
        Dim conteo As Integer = 0
        ' The session is read without a check, so a missing entry throws on the next line.
        Dim datosSesion As Sesion = CType(Session(WebCambios.DATOS_SESION), Sesion)
        Dim idUsuario As Integer = datosSesion.IdUsuario

        For Each fila As GridViewRow In gvListaArea.Rows
            If fila.RowType = DataControlRowType.DataRow Then
                ChArea = CType(fila.FindControl("chkArea"), CheckBox)
                Dim IdEstudioArea As Label = CType(fila.FindControl("lblIdEstudioArea"), Label)

                ' Linked rows (id not "0") are sent even when unchecked, with seleccionado False.
                ' For example, a linked row with id "7" that was unchecked becomes (7, False), and
                ' the service receives it as deselected.
                If ChArea.Checked Or IdEstudioArea.Text <> "0" Then
                    dsListaArea.TblEstudioArea.AddTblEstudioAreaRow(dsListaArea.TblEstudioArea.NewTblEstudioAreaRow)
                    If IdEstudioArea.Text <> "0" Then
                        dsListaArea.TblEstudioArea(conteo).idEstudioArea = IdEstudioArea.Text
                    Else
                        dsListaArea.TblEstudioArea(conteo).idEstudioArea = 0
                    End If

                    ' The second cell's text is converted implicitly to Integer, so non-numeric
                    ' text throws.
                    Dim idArea As Integer = fila.Cells(1).Text

                    dsListaArea.TblEstudioArea(conteo).idArea = idArea
                    ' Uses the idEstudio field that Page_Load restored from lblIdEstudio.
                    dsListaArea.TblEstudioArea(conteo).idEstudio = idEstudio
                    dsListaArea.TblEstudioArea(conteo).seleccionado = ChArea.Checked
                    dsListaArea.TblEstudioArea(conteo).idUsuario = idUsuario
                    ' conteo equals the number of rows added so far, so TblEstudioArea(conteo)
                    ' always addresses the row just added.
                    conteo = conteo + 1
                End If
            End If

        Next

        'Cuantas areas hay seleccionadas
        Dim sistemaArea As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = _
          DirectCast(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno), SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno)

        ' Only ExceptionLogicaNegocio is caught. Any other exception leaves the handler.
        Try
            ' Counts only checked rows. Unchecked linked rows do not allow a save on their own.
            Dim total As Integer = 0
            For Each tbl As DsEstudioArea.TblEstudioAreaRow In dsListaArea.TblEstudioArea.Rows
                If tbl.seleccionado Then
                    total = total + 1
                End If
            Next
            If total > 0 Then
                ' The process row and the area links are saved in one service call.
                sistemaArea.GuardarCaracterizacionProcesoB(dsProceso, dsListaArea)
                guardado = True
                lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True

                ' After a successful save, Guardar and Cancelar are hidden. This page has no
                ' Modificar button to show.
                btnGuardar.Visible = False
                btnCancelar.Visible = False
                lblNoSeleccionArea.Visible = False
            ElseIf total = 0 Or gvListaArea.Rows.Count = 0 Then
                lblNoSeleccionArea.Text = String.Format(GetGlobalResourceObject("idioma", "lblSeleccionArea"))
                lblNoSeleccionArea.Visible = True
            End If
        Catch ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
            ' Shows the business errors and makes btnGuardar visible again for another attempt.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
        End Try
    End Sub

    Protected Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        ' Returns to the URL that another page stored under the session key paginaVolver.
        Response.Redirect(CStr(Session("paginaVolver")))
    End Sub

    Protected Sub btnArea_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnArea.Click

        ' Opens the area list with the same ids. The modulo value is sent with its single quotes
        ' as written.
        Response.Redirect("~/Configuracion/ListarAreasOrganizacionales.aspx?IdEstudio=" + Request("idEstudio") + _
                       "&IdEmpresa=" + Request("idEmpresa") + "&idUsuario=" & Request("idUsuario") & "&modulo='AR'&id=" & Request("id"))
    End Sub

    ''' <summary>
    ''' Valid when the posted length fits the text box's MaxLength. The message text is formatted
    ''' with that limit.
    ''' </summary>
    Protected Sub cvRequisitoCliente_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRequisitoCliente.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRequisitoCliente.MaxLength)
        cvRequisitoCliente.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRequisitoCliente.MaxLength)
    End Sub

    Protected Sub cvRequisitoEmpresa_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRequisitoEmpresa.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRequisitoEmpresa.MaxLength)
        cvRequisitoEmpresa.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRequisitoEmpresa.MaxLength)
    End Sub

    Protected Sub cvRequisitoLegal_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRequisitoLegal.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRequisitoLegal.MaxLength)
        cvRequisitoLegal.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRequisitoLegal.MaxLength)
    End Sub

    Protected Sub cvIndicador_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvIndicador.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtIndicador.MaxLength)
        cvIndicador.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtIndicador.MaxLength)
    End Sub

    Protected Sub cvRecurso_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvRecurso.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtRecurso.MaxLength)
        cvRecurso.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtRecurso.MaxLength)
    End Sub

    Protected Sub cvMetodoS_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvMetodoS.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtMetodoS.MaxLength)
        cvMetodoS.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtMetodoS.MaxLength)
    End Sub

    ''' <summary>
    ''' Checks the length only. The validator keeps whatever message text it already has.
    ''' </summary>
    Protected Sub cvProcesoS_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvProcesoS.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtProcesoS.MaxLength)
    End Sub

    Protected Sub cvDocumentacion_ServerValidate(ByVal source As Object, ByVal args As System.Web.UI.WebControls.ServerValidateEventArgs) Handles cvDocumentacion.ServerValidate
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, txtDocumentacion.MaxLength)
        cvDocumentacion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), txtDocumentacion.MaxLength)
    End Sub
    ''' <summary>
    ''' Goes to the previous step of the process characterization, keeping the same ids.
    ''' </summary>
    Protected Sub lnkAnterior_Click(sender As Object, e As EventArgs) Handles lnkAnterior.Click
        Response.Redirect("~/audEjecutarAuditoria/EjecutarAuditoriaE2/audCaracterizacionProcesoA.aspx?IdEmpresa=" + Request("idEmpresa") + _
                       "&IdEstudio=" + Request("idEstudio") + "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))
    End Sub
End Class
