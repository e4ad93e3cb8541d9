Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.ConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.Core.Seguridad.Dao

''' <summary>
''' Lets the user choose which risk categories apply to a company's study, and saves that choice. On
''' first load, the query string supplies the company and study ids. These are kept in labels and
''' drive the category grid, the header names, the master menu, the to-do button colour and the save
''' permissions. The grid's RowDataBound pre-checks categories that are already stored, so
''' HayEleccion, called right after binding, sees the saved selection; when one exists, the menu
''' step is marked as finished. On save, every checked or previously stored row becomes a
''' DsEstudioCategoria row, is sent to the second-stage service, and the menu is reloaded.
''' </summary>
Public Class SeleccionRiesgosAplicables
    Inherits BasePage
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        btnCategoriasRiesgo.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMantenimientoCategorias"))


        ' Everything below runs only on the first request. On postbacks, the ids are read back
        ' from the labels, which keep their text in view state.
        If Not IsPostBack Then

            If Not IsNothing(Request("IdEmpresa")) Then
                lblIdEmpresa.Text = Request("IdEmpresa")
            End If
            If Not IsNothing(Request("IdEstudio")) Then
                lblIdEstudio.Text = Request("IdEstudio")

                ' Binding must come before HayEleccion, because the checkbox states it reads are
                ' set during RowDataBound.
                LlenarCategoriasRiesgo(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text))
                obtenerNombreEmpresaAndEstudio(CInt(lblIdEstudio.Text))

            End If


            If HayEleccion() Then
                Dim dao As SiteMapDao
                Dim ultimoMenu As String
                Dim menuActual As String


                dao = New SiteMapDao()
                ultimoMenu = dao.UltimoMenuTerminado(CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
                ' Menu codes are compared as strings, so the later of the two wins. For example, a
                ' last finished menu of "04040101" gives "04040303", while "04050101" is kept.
                menuActual = IIf(ultimoMenu > "04040303", ultimoMenu, "04040303")

                ' Marks step "040403" with state "T" and passes menuActual as the current menu.
                dao.ActualizarEstados(CInt(lblIdEmpresa.Text), CInt(lblIdEstudio.Text), "T", "040403", menuActual)

            End If


            ' Hidden here whatever HayEleccion set, so the warning shows only after a save attempt
            ' with nothing checked.
            lblNoSeleccion.Visible = False
            Dim menu As EncabezadoAudap = Me.Master
            ' idUsuario is passed through from the request unchanged; the same query string is
            ' rebuilt after a successful save.
            Dim _redireccionar As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + lblIdEstudio.Text
            menu.CargarMenu("0404", 6, _redireccionar, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
            menu.RutaPagina("04040301", _redireccionar)


            ValidarsiExistenToDos()


            Permisos()

        End If
    End Sub
    ''' <summary>
    ''' Disables saving when EstadoE5 in the first row of the stage state is "T", or when the user's
    ''' profile for this company is one of the listed profiles. Both queries are read at row 0, so
    ''' each must return at least one row.
    ''' </summary>
    Private Sub Permisos()
        Dim _estadoReporte As New audDaoCierreEtapas
        Dim _dtsEstadoReporte = _estadoReporte.ConsultarEstadoEtapa(CInt(Request("idEstudio")))

        If _dtsEstadoReporte.Tables(0).Rows(0).Item("EstadoE5") = "T" Then
            Me.btnGuardar.Enabled = False

        End If

        Dim daoUsuario As New DaoUsuario
        Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
        Dim dsPerfil = daoUsuario.PerfilUsuario(sesion.IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim idPerfil = dsPerfil.Tables(0).Rows(0).Item("idPerfil")

        Select Case idPerfil

            Case 17, Sesion.perfilEnum.Gestor_de_empresa, 6, Sesion.perfilEnum.Lider_del_equipo
                btnGuardar.Enabled = False

        End Select
    End Sub

    ''' <summary>
    ''' Colours the to-do button red when any returned note has state "P" after trimming, and green
    ''' otherwise, including when there are no notes. Consultants and profile 17 get the auditor
    ''' query filtered by their own user id; every other profile gets the supervisor query.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim _ToDoPendiente As Boolean = False
        Dim _NotaAuditor As New audDaoNotasauditor
        Dim Conseguiridperfil As New DaoUsuario
        Dim dsNotas As DataSet

        Dim PerfilusuarioResult = Conseguiridperfil.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request("idEmpresa")), 0)

        If PerfilusuarioResult.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or PerfilusuarioResult.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dsNotas = _NotaAuditor.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), CStr(0), CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)

        Else
            dsNotas = _NotaAuditor.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), CStr(0))

        End If


        For Each row As DataRow In dsNotas.Tables(0).Rows

            If Trim(row.Item("estado")) = "P" Then
                _ToDoPendiente = True
                Exit For
            End If
        Next

        If _ToDoPendiente = True Then

            btnAgregarToDos.BackColor = Drawing.Color.Red
        Else

            btnAgregarToDos.BackColor = Drawing.Color.Green
        End If

    End Sub

    'Método que obtiene los datos de la empresa y el estudio que son de la etapa uno.
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)

        Dim servicio As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim estudio As DsEstudio = servicio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = estudio.TblEstudio(0).nombreEstudio
        lblNombreEmpresa.Text = estudio.TblEstudio(0).nombreEmpresa

    End Sub


    ''' <summary>
    ''' Each bound row carries an idEstudioCategoria, which is "0" when the category is not yet
    ''' stored for the study.
    ''' </summary>
    Private Sub LlenarCategoriasRiesgo(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
        Dim estudioCategorias As DsEstudioCategoria = servicio.ConsultarCategoriasRiesgoEmpresa(idEmpresa, idEstudio)
        gvListaCategoria.DataSource = estudioCategorias
        gvListaCategoria.DataBind()
        gvListaCategoria.Visible = True
    End Sub

    Protected Sub gvListaCategoria_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvListaCategoria.RowDataBound
        '-------------Validar que esta seleccionada, esto debe al iniciar el programa
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkCategoria As CheckBox = e.Row.FindControl("chkCategoria")
            Dim lblIdEstudioCategoria As Label = e.Row.FindControl("lblIdEstudioCategoria")
            '-------------Su el idEstudiocategoria es igual a 0 no esta grabada en estudioCategoria
            If lblIdEstudioCategoria.Text <> "0" Then
                chkCategoria.Checked = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True at the first checked row and hides the no-selection warning. With an empty grid
    ''' or nothing checked, it returns False and leaves the warning visible.
    ''' </summary>
    Private Function HayEleccion() As Boolean
        Dim hayChecked As Boolean = False
        lblNoSeleccion.Visible = True

        For Each row As GridViewRow In gvListaCategoria.Rows

            Dim chkCategoria As CheckBox = row.FindControl("chkCategoria")

            If chkCategoria.Checked Then
                hayChecked = True
                lblNoSeleccion.Visible = False
                Exit For
            End If
        Next

        Return hayChecked
    End Function

    Protected Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        If HayEleccion() Then

            Dim sesion As Sesion = Session(WebCambios.DATOS_SESION)
            Dim idUsr As Integer = sesion.IdUsuario

            Dim estudioCategoria As New DsEstudioCategoria
            Dim _chkCategoria As CheckBox
            Dim index As Integer = 0
            Dim idCategoriaRiesgo As Integer

            For Each row As GridViewRow In gvListaCategoria.Rows

                If row.RowType = DataControlRowType.DataRow Then

                    _chkCategoria = row.FindControl("chkCategoria")
                    Dim lblIdEstudioCategoria As Label = row.FindControl("lblIdEstudioCategoria")

                    ' Unchecked rows that were never stored are skipped. Stored rows are always
                    ' sent, so an unchecked one is saved with seleccionado False. For example, a
                    ' stored row with id 12 left unchecked becomes idEstudioCategoria 12 and
                    ' seleccionado False, while a new checked row gets id 0 and seleccionado True.
                    If (_chkCategoria.Checked Or lblIdEstudioCategoria.Text <> "0") Then

                        ' Rows are appended in order and skipped grid rows add nothing, so index
                        ' always points at the row just added.
                        estudioCategoria.TblEstudioCategoria.AddTblEstudioCategoriaRow(estudioCategoria.TblEstudioCategoria.NewTblEstudioCategoriaRow())

                        If lblIdEstudioCategoria.Text <> "0" Then
                            estudioCategoria.TblEstudioCategoria(index).idEstudioCategoria = CInt(lblIdEstudioCategoria.Text)
                        Else
                            estudioCategoria.TblEstudioCategoria(index).idEstudioCategoria = 0
                        End If

                        ' The category id is parsed from the text of the grid's first cell, so
                        ' that column must hold the numeric id.
                        idCategoriaRiesgo = CInt(row.Cells(0).Text)

                        estudioCategoria.TblEstudioCategoria(index).idEmpresa = CInt(lblIdEmpresa.Text)
                        estudioCategoria.TblEstudioCategoria(index).idCategoriaRiesgo = idCategoriaRiesgo
                        estudioCategoria.TblEstudioCategoria(index).idEstudio = CInt(lblIdEstudio.Text)
                        estudioCategoria.TblEstudioCategoria(index).seleccionado = _chkCategoria.Checked
                        estudioCategoria.TblEstudioCategoria(index).idUsuario = idUsr

                        index += 1

                    End If
                End If

            Next

            Dim servicio As ISistemaGestionRiesgosEtapaDos = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaDos)
            ' Only ExceptionLogicaNegocio is caught; its message appears in the success label and
            ' the save button stays visible. On success, the menu is reloaded and the save button
            ' is hidden.
            Try
                servicio.GuardarRiesgosAplicables(estudioCategoria)
                Dim menu As EncabezadoAudap = Me.Master
                Dim _redireccionar As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario") + "&idEstudio=" + lblIdEstudio.Text
                menu.CargarMenu("0404", 6, _redireccionar, CInt(lblIdEstudio.Text), CInt(lblIdEmpresa.Text))
                lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
                lblExito.Visible = True
                btnGuardar.Visible = False

            Catch excepcion As ExceptionLogicaNegocio
                lblExito.Text = excepcion.Message
                lblExito.Visible = True
                btnGuardar.Visible = True
            End Try

        End If
    End Sub

    Protected Sub btnCategoriasRiesgo_Click(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles btnCategoriasRiesgo.Click

        ' Passes the company, study and user ids on, with mod=ar, to the category maintenance
        ' page.
        Response.Redirect("..\Configuracion\ListarCategorias.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&IdEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&mod=ar")

    End Sub

    Protected Sub btnAgregarToDos_Click(ByVal sender As Object, _
  ByVal e As System.EventArgs) Handles btnAgregarToDos.Click

        ' Forwards the incoming id parameter to the notes list; it is the same id used by
        ' ValidarsiExistenToDos when querying notes.
        Response.Redirect("~\audEjecutarAuditoria\EjecutarAuditoriaE2\ListarNotasAuditor.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id"))

    End Sub

End Class
