Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports Com.Alvozo.Core
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.Web
Imports Com.Alvozo.Comunes.ConstantesGlobales
''' <summary>
''' Clase que contiene los datos de Cifras Criticas.
''' </summary>
''' <history>
'''     [  06 /1/2015  ]	Creado
''' </history>
Public Class ListarCifrasCriticas
    Inherits BasePage
#Region "Métodos"
    Dim parametros As String
    ''' <summary>
    ''' Page_Load builds the menu, breadcrumb, grid and the company and study names only on the
    ''' first request. It calls validarPermisos and ValidarsiExistenToDos on every request,
    ''' postbacks included, so the permission state and the to-do button colour are applied again
    ''' each time.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim masterPage As EncabezadoAudap
            masterPage = Master
            ' For example, IdEmpresa=5, idEstudio=12 and idUsuario=3 give
            ' "?idEmpresa=5&idEstudio=12&idUsuario=3". Request looks keys up without regard to
            ' case, so "IdEmpresa" and "idEmpresa" read the same value.
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            masterPage.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))
            masterPage.RutaPagina("04040203", parametros)
            ' The grid and the names load only when a company id is in the request; the menu and
            ' breadcrumb above load either way.
            If Not IsNothing(Request("IdEmpresa")) Then
                LlenarDatosCifrasCriticas()
                obtenerNombreEmpresaAndEstudio(CInt(Request("IdEstudio")))
            End If
        End If
        ' This runs after the grid is bound, so the delete links it hides belong to rows that
        ' already exist on this request.
        validarPermisos()
        ValidarsiExistenToDos()
    End Sub
    ''' <summary>
    ''' Metodo que valida los permisos de la pagina segun el estado de la linea de tiempo del esutudio.
    ''' </summary>
    ''' <history>
    ''' [21/09/2017]    Creado
    ''' </history>
    Public Sub validarPermisos()
        ' The stage-state dataset is read only through its first row, in the permission condition
        ' below.
        Dim objCierreEtapaDos As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        objCierreEtapaDos = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCierreEtapas
        Dim dstEstadosLineaTiempo As DataSet = objCierreEtapaDos.ConsultarEstadoEtapa(Request("idEstudio"))

        Dim objDaoUsuario As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dstUsuario As DataSet
        objDaoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' The profile is looked up for the user held in the Sesion object in session under
        ' WebCambios.DATOS_SESION, within the requested company.
        dstUsuario = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Response.Redirect with only a URL ends the response, so the Rows(0) reads below are not
        ' reached when the user has no profile in this company.
        If dstUsuario.Tables(0).Rows.Count = 0 Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' The condition uses Or, not OrElse, so every operand is evaluated and both datasets need
        ' a first row. The page becomes read-only for the gestor and líder profiles, for profile
        ' 17, when EstadoE7 is "T", or when EstadoFinalAuditoria is "TA".
        If dstUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or dstUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo Or dstUsuario.Tables(0).Rows(0).Item("idPerfil") = 17 Or dstEstadosLineaTiempo.Tables(0).Rows(0).Item("EstadoE7") = "T" Or dstEstadosLineaTiempo.Tables(0).Rows(0).Item("EstadoFinalAuditoria") = "TA" Then
            btnGuardar.Enabled = False
            btnAgregarCifraCritica.Enabled = False
            ' The row type is checked before FindControl, and the cast expects each data row to
            ' hold a LinkButton named lnkEliminar.
            For Each gvrRow As GridViewRow In gvListaCifrasCriticas.Rows
                If (gvrRow.RowType = DataControlRowType.DataRow) Then
                    DirectCast(gvrRow.FindControl("lnkEliminar"), LinkButton).Visible = False
                End If
            Next
        ElseIf dstUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Then
            For Each gvrRow As GridViewRow In gvListaCifrasCriticas.Rows
                If (gvrRow.RowType = DataControlRowType.DataRow) Then
                    DirectCast(gvrRow.FindControl("lnkEliminar"), LinkButton).Visible = False
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Colours btnAgregarToDos red when any note returned for this study has estado "P", and green
    ''' otherwise, including when no notes come back.
    ''' </summary>
    Private Sub ValidarsiExistenToDos()
        Dim blnExisteTodos As Boolean = False
        Dim objDaoNotas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoNotasauditor
        Dim dtstNotasAuditor As DataSet
        Dim objDaoUsuario As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        Dim dstUsuario As DataSet
        objDaoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' The profile query from validarPermisos is repeated here, with no row-count guard of its
        ' own.
        dstUsuario = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, Request("idEmpresa"), 0)
        ' Consultor and profile 17 get the auditor query, filtered by the session user; every
        ' other profile gets the supervisor query, which takes no user.
        If dstUsuario.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Consultor Or dstUsuario.Tables(0).Rows(0).Item("idPerfil") = 17 Then
            dtstNotasAuditor = objDaoNotas.ConsultarnotasAuditor(Request("idEstudio"), Request("idEmpresa"), Request("id"), "0", CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario)
        Else
            dtstNotasAuditor = objDaoNotas.ConsultarnotasSupervisor(Request("idEstudio"), Request("idEmpresa"), Request("id"), "0")
        End If
        For Each rowNotas As DataRow In dtstNotasAuditor.Tables(0).Rows
            ' Trim lets a padded "P " still count; the loop stops at the first pending note.
            If Trim(rowNotas.Item("estado")) = "P" Then
                blnExisteTodos = True
                Exit For
            End If
        Next
        If blnExisteTodos = True Then
            btnAgregarToDos.BackColor = Color.Red
        Else
            btnAgregarToDos.BackColor = Color.Green
        End If
    End Sub
    ''' <summary>
    ''' Validación de estados
    ''' </summary>
    ''' <history>
    ''' [13/06/2017]    Creado
    ''' </history>
    Sub ValidarEstados()
        ' Compares the highest finished step for the study with the id in the request, and updates
        ' site-map states when the page has cifras. It then reloads the menu so it shows the new
        ' states. When maximo is not below id and the grid has rows, nothing happens.
        Dim dtsAvanceTareasEtapas As DataSet
        Dim objAvanceTareasEtapas As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoEstadosEtapas
        dtsAvanceTareasEtapas = objAvanceTareasEtapas.ConsultarMaximopasoTerminadoDesarrolloAuditorias(Request("idEstudio"), Request("idEmpresa"))
        ' This is a late-bound comparison against the trimmed id. For example, maximo 3 with id
        ' "5" and at least one grid row takes this branch. Rows.Count counts only the rows of the
        ' grid's current page.
        If dtsAvanceTareasEtapas.Tables(0).Rows(0).Item("maximo") < Trim(Request("id")) And gvListaCifrasCriticas.Rows.Count > 0 Then
            Dim objSiteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
            ' Marks state "T" from "040401" to "0404020501"; the empty-grid branch below uses
            ' "04040203" as the last code instead.
            objSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "0404020501")
            Dim masterPage As EncabezadoAudap
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            masterPage = Master
            ' The menu is loaded again after the state update, so it is built from the updated
            ' states rather than those read in Page_Load.
            masterPage.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        ElseIf gvListaCifrasCriticas.Rows.Count = 0 Then
            Dim objSiteMap As Com.Alvozo.Core.Seguridad.Dao.SiteMapDao = New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao
            ' This branch runs whenever the grid has no rows, whatever the step comparison gives.
            objSiteMap.ActualizarEstados(Request("idEmpresa"), Request("idEstudio"), "T", "040401", "04040203")
            Dim masterPage As EncabezadoAudap
            parametros = "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&idUsuario=" & Request("idUsuario")
            masterPage = Master
            masterPage.CargarMenu("0404", 8, parametros, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
        End If
    End Sub
    ''' <summary>
    ''' Metodo que llena el gridview
    ''' </summary>
    ''' <history>
    ''' [  06 /14/2015  ]	Creado
    ''' </history>
    Private Sub LlenarDatosCifrasCriticas()
        ' Binds all cifras of the study and company, or hides the grid and shows a localized
        ' message when there are none. It ends with ValidarEstados, so every reload also refreshes
        ' the step states and the menu.
        Dim objCifrasCriticas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        Dim dtsCifrasCriticas As DataSet
        dtsCifrasCriticas = objCifrasCriticas.ConsultarCifrasCriticas(Request("idEstudio"), Request("idEmpresa"))

        ' With zero rows the grid is not bound on this request.
        If dtsCifrasCriticas.Tables(0).Rows.Count <= 0 Then
            gvListaCifrasCriticas.Visible = False
            lblImpacto.Text = String.Format(GetGlobalResourceObject("Idioma", "NoCifrasCriticas"))
            lblImpacto.Visible = True
        Else
            gvListaCifrasCriticas.DataSource = dtsCifrasCriticas.Tables(0)
            gvListaCifrasCriticas.DataBind()
            gvListaCifrasCriticas.Visible = True
            lblImpacto.Visible = False
        End If
        ValidarEstados()
    End Sub

    ''' <summary>
    ''' Metodo que obtiene el nombre de la empresa y el estudio
    ''' </summary>
    ''' <history>
    ''' [09 /05/2015  ]	Creado
    ''' </history>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        ' The study comes from the service locator as a typed DsEstudio; both labels read its
        ' first TblEstudio row.
        Dim sistemaGrc As ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dstEstudio As DsEstudio = sistemaGrc.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = dstEstudio.TblEstudio.Item(0).nombreEstudio
        Me.lblNombreEmpresa.Text = dstEstudio.TblEstudio.Item(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' Edita o elimina la cifra critica seleccionada
    ''' </summary>
    ''' <history>
    ''' [17/06/2015]    Creado
    ''' </history>
    Protected Sub gvListaCifrasCriticas_RowCommand(sender As Object, e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaCifrasCriticas.RowCommand
        ' The command argument holds the cifra id. "Catch ex" reuses the variable declared as
        ' ExceptionLogicaNegocio, so only that exception type is caught and shown.
        Dim audDaoCifras As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        Dim dstCifras As DataSet
        Dim ex As Com.Alvozo.LogicaNegocio.ExceptionLogicaNegocio
        Dim idEmpresa As Integer = Request("IdEmpresa")
        Dim idCifraCritica As Integer = e.CommandArgument
        audDaoCifras = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        Try
            Select Case e.CommandName
                Case "EDITAR"
                    ' EDITAR loads the cifra into the form. A non-empty txtId is what makes
                    ' btnGuardar update instead of insert.
                    dstCifras = audDaoCifras.ConsultarCifrasCriticasporId(idCifraCritica)
                    Me.txtId.Text = dstCifras.Tables(0).Rows(0).Item("idCifra")
                    Me.txtDescripcion.Text = dstCifras.Tables(0).Rows(0).Item("descripcion")
                    Me.txtDetalle.Text = dstCifras.Tables(0).Rows(0).Item("detalle")
                    Me.drpTipo.SelectedValue = dstCifras.Tables(0).Rows(0).Item("tipoDato")
                    btnAdicionarOtroImpacto.Visible = False
                    btnGuardar.Visible = True
                    Me.mvCifrasCriticas.SetActiveView(vwEdicion)
                Case "ELIMINAR"
                    ' ELIMINAR deletes the cifra and rebinds, which also runs ValidarEstados. The
                    ' redirect then reloads the page with the same query string plus id, so it is
                    ' built again as a first request.
                    audDaoCifras.EliminarCifraCriticaporId(e.CommandArgument)
                    LlenarDatosCifrasCriticas()
                    Response.Redirect("ListarCifrasCriticas.aspx?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id"))
            End Select
        Catch ex
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Paginador del Grid de Cifras Criticas
    ''' </summary>
    ''' <history>
    ''' [ 09/05/2015  ]	Creado
    ''' </history>
    Protected Sub gvListaCifrasCriticas_PageIndexChanging(sender As Object, e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaCifrasCriticas.PageIndexChanging
        ' Paging queries the data again, because the grid source is not kept between requests. It
        ' sets the new index, binds, and calls validarPermisos so the newly created rows get the
        ' same delete-link visibility.
        Dim objCifrasCriticas As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        Dim dtsCifrasCriticas As DataSet
        dtsCifrasCriticas = objCifrasCriticas.ConsultarCifrasCriticas(Request("idEstudio"), Request("idEmpresa"))
        gvListaCifrasCriticas.PageIndex = e.NewPageIndex
        gvListaCifrasCriticas.DataSource = dtsCifrasCriticas.Tables(0)
        gvListaCifrasCriticas.DataBind()
        validarPermisos()
    End Sub
#Region "Eventos"
    ''' <summary>
    ''' Metodo que lleva a la pantalla 2 a adicionar otros impactos.
    ''' </summary>
    ''' <history>
    ''' [ 21 /05/2015  ]	Creado
    ''' </history>
    Protected Sub btnAgregarCifraCritica_Click(sender As Object, e As EventArgs) Handles btnAgregarCifraCritica.Click
        ' Clearing txtId makes the next save an insert; drpTipo keeps its last selected value.
        Me.txtId.Text = ""
        Me.txtDescripcion.Text = ""
        Me.txtDetalle.Text = ""
        btnAdicionarOtroImpacto.Visible = False
        btnGuardar.Visible = True
        Me.mvCifrasCriticas.SetActiveView(vwEdicion)
    End Sub
    ''' <summary>
    ''' Adiciona los datos de otro impacto.
    ''' </summary>
    ''' <history>
    ''' [ 21 /05/2015  ]	Creado
    ''' </history>
    Private Sub btnAdicionarOtroImpacto_Click(sender As Object, e As EventArgs) Handles btnAdicionarOtroImpacto.Click
        ' Clears the fields for a new insert while staying on the edit view.
        Me.txtId.Text = ""
        Me.txtDescripcion.Text = ""
        Me.txtDetalle.Text = ""
        btnAdicionarOtroImpacto.Visible = False
        btnGuardar.Visible = True
    End Sub
    ''' <summary>
    ''' Metodo que guarda las cifras criticas
    ''' </summary>
    ''' <history>
    ''' [ 21 /05/2015  ]	Creado
    ''' </history>
    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' The two custom validators at the end of the class set Page.IsValid from field lengths.
        If Not Page.IsValid Then Exit Sub
        Dim audDaoCifras As Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        audDaoCifras = New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCifrasCriticas
        Try
            If txtId.Text.Trim = "" Then
                ' A blank id inserts the cifra, and the id returned is written to txtId.
                txtId.Text = audDaoCifras.InsertarCifraCritica(txtDescripcion.Text.Trim, txtDetalle.Text.Trim, drpTipo.SelectedValue, Request("idEstudio"), Request("idEmpresa"))
                LlenarDatosCifrasCriticas()
                mvCifrasCriticas.SetActiveView(vwConsulta)
            Else
                ' A filled id updates the existing cifra. ValidarEstados runs once inside
                ' LlenarDatosCifrasCriticas and again on the next line.
                audDaoCifras.ActualizarCifraCritica(Request("idEmpresa"), Request("idEstudio"), txtId.Text.Trim, txtDescripcion.Text.Trim, txtDetalle.Text.Trim, drpTipo.SelectedValue)
                LlenarDatosCifrasCriticas()
                ValidarEstados()
                mvCifrasCriticas.SetActiveView(vwConsulta)
            End If
            ' Permissions are applied again because the rebind recreated the grid rows and their
            ' delete links.
            validarPermisos()
            lblExito.Text = String.Format(GetGlobalResourceObject("Idioma", "lblExito"))
            lblExito.Visible = False
            ' After a successful save the form offers "add another"; its handler clears the fields
            ' for a new insert.
            btnGuardar.Visible = False
            btnAdicionarOtroImpacto.Visible = True
        Catch ex As ExceptionLogicaNegocio
            ' On a business error the save button stays visible, so the user can correct the data
            ' and retry.
            ucErroresLN.Visible = True
            ucErroresLN.llenarErrores(ex)
            btnGuardar.Visible = True
            btnAdicionarOtroImpacto.Visible = False
        End Try

    End Sub
    ''' <summary>
    ''' Boton que redirige al reporte de cifras criticas.
    ''' </summary>
    ''' <history>
    ''' [ 16 /09/2015  ]	Creado
    ''' </history>
    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The report receives the same company, study, id and user values as this page.
        Response.Redirect("~/Reportes/audEtapa2/CifrasCriticas.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") + "&idUsuario=" + Request("idUsuario"))
    End Sub

    Protected Sub btnAgregarToDos_Click(sender As Object, e As EventArgs) Handles btnAgregarToDos.Click
        ' Opens the notes list for the same study, whose pending notes decide this button's
        ' colour.
        Response.Redirect("ListarNotasAuditor.aspx?IdEmpresa=" & Request("idEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") + "&idUsuario=" + Request("idUsuario"))
    End Sub

#End Region

#End Region

    Protected Sub cvdetalle_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvdetalle.ServerValidate
        ' A value is valid when its length passes WebCambios.NumeroCaracteresEsValido against the
        ' text box's MaxLength. The message is formatted with that same MaxLength.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtDetalle.MaxLength)
        Me.cvdetalle.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtDetalle.MaxLength)
    End Sub

    Protected Sub cvdescripcion_ServerValidate(source As Object, args As ServerValidateEventArgs) Handles cvdescripcion.ServerValidate
        ' Same length rule as the detail validator, applied to the description text box.
        args.IsValid = WebCambios.NumeroCaracteresEsValido(args.Value.Length, Me.txtDescripcion.MaxLength)
        Me.cvdescripcion.Text = String.Format(GetGlobalResourceObject("Idioma", "lblMaximoCaracter"), Me.txtDescripcion.MaxLength)
    End Sub
End Class
