Imports System.Data
Imports System.Web.UI.WebControls
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatos.audEjecutarAuditoria
Imports Com.Alvozo.LogicaNegocio

''' <summary>
''' Lists the noncompliance reasons for one study and stage, both taken from the query string
''' (idEstudio, E). A MultiView switches between the list (vwConsulta) and an edit form (vwEdicion)
''' for adding or changing one reason. Paging, row commands and saving each fetch the rows again
''' from the DAO.
''' </summary>
Public Class ListarMotivosIncumplimientoE8
    Inherits BasePage

    ''' <summary>
    ''' Assigned only on the first request and used at once for the master page menu and path; a
    ''' page instance lives for one request, so on postbacks it stays Nothing.
    ''' </summary>
    Private parametros As String

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The resource key is "m" followed by the id query value, so id=12 reads key "m12".
        Me.Title = Me.GetGlobalResourceObject("Idioma", "m" + Request("id"))

        ' Binding and labels run only on the first GET; on postbacks the grid and labels keep what
        ' ViewState restores.
        If IsPostBack = False Then
            parametros = "?idEmpresa=" & Request.Item("IdEmpresa") & "&idEstudio=" & Request.Item("idEstudio") & _
                         "&idUsuario=" & Request.Item("idUsuario")
            CType(Master, EncabezadoAudap).CargarMenu("0404", 8, parametros, CInt(Request.Item("idEstudio")), CInt(Request.Item("IdEmpresa")))
            lblListaMotivos.Text = Me.GetGlobalResourceObject("Idioma", "MantenimientoMotivosIncumplimiento")
            CType(Master, EncabezadoAudap).RutaPagina( _
                  Request("id"), _
                  parametros)
            Me.lblEditaMotivos.Text = Me.lblListaMotivos.Text

            ' Without IdEmpresa in the query string, the grid and the study and company labels are
            ' never filled.
            If Not IsNothing(Request.Item("IdEmpresa")) Then
                LlenarDatosMotivos()
                Call obtenerNombreEmpresaAndEstudio(CInt(Request.Item("IdEstudio")))
            End If
        End If
        ' Runs on every request, after any first binding, so delete links in the grid rows already
        ' exist when they are hidden.
        validarPermisos()

    End Sub

    ''' <summary>
    ''' Reads the profile of the session user for the company in idEmpresa. Response.Redirect(url)
    ''' ends the response when there is no row, so Rows(0) below is reached only when a profile
    ''' exists.
    ''' </summary>
    Public Sub validarPermisos()

        Dim daoUsuario As Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario = New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario()
        Dim data As DataSet = daoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(Request.Item("idEmpresa")), 0)
        If (data.Tables(0).Rows.Count = 0) Then
            Response.Redirect("~/Public/SinPermisos.aspx")
        End If

        ' Company managers and team leaders get a read-only list, with Guardar disabled and delete
        ' links hidden. Only rows bound at this moment are touched, so any later rebind must call
        ' this again, as PageIndexChanging does.
        If (data.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Gestor_de_empresa Or data.Tables(0).Rows(0).Item("idPerfil") = Sesion.perfilEnum.Lider_del_equipo) Then
            Me.btnGuardar.Enabled = False
            For Each row As GridViewRow In Me.gvListaMotivosIncumplimiento.Rows
                If (row.RowType = DataControlRowType.DataRow) Then
                    DirectCast(row.FindControl("lnkEliminar"), LinkButton).Visible = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Passing an empty third argument asks for every reason of the stage and study. With no rows,
    ''' the grid is hidden and the resource message is shown; otherwise the grid is bound and the
    ''' message hidden.
    ''' </summary>
    Private Sub LlenarDatosMotivos()
        'Me ejecuto el mtdo de la dao 
        Dim objDao As audDaoMotivosIncumplimientoSeguimiento = New audDaoMotivosIncumplimientoSeguimiento
        Dim data As DataSet = objDao.ConsultarMotivosdeIncumplimientoporEtapayEstudio(Request.Item("E"), CInt(Request.Item("idEstudio")), "")
        If (data.Tables(0).Rows.Count <= 0) Then
            gvListaMotivosIncumplimiento.Visible = False
            lblNoMotivo.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblNoMotivosIncumplimiento"))
            lblNoMotivo.Visible = True
            Exit Sub
        Else
            gvListaMotivosIncumplimiento.DataSource = data.Tables(0)
            gvListaMotivosIncumplimiento.DataBind()
            gvListaMotivosIncumplimiento.Visible = True
            lblNoMotivo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only the first row of TblEstudio is read, so the study is expected to exist.
    ''' </summary>
    Protected Sub obtenerNombreEmpresaAndEstudio(ByVal idEstudio As Integer)
        'Buscar el nombre de la empresa
        Dim ds As DsEstudio
        Dim objDao As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        ds = objDao.CargarEstudio(idEstudio)
        Me.lblNombreEstudio.Text = ds.TblEstudio(0).nombreEstudio
        Me.lblNombreEmpresa.Text = ds.TblEstudio(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' CommandArgument carries the reason id of the clicked row. EDITAR loads that one reason into
    ''' the edit form; ELIMINAR removes it and reloads the page.
    ''' </summary>
    Protected Sub gvListaMotivosIncumplimiento_RowCommand(sender As Object, e As GridViewCommandEventArgs) Handles gvListaMotivosIncumplimiento.RowCommand
        'obtengo el id de la empresa la cual se convertira en parametro
        Dim idEmpresa As Int32 = Request.Item("IdEmpresa")
        'Obtengo el idMotivo
        Dim idMotivo As Int32 = e.CommandArgument
        'Creo una instancia de la dao para hacer la consulta del motivo seleccionado
        Dim objDao As audDaoMotivosIncumplimientoSeguimiento = New audDaoMotivosIncumplimientoSeguimiento

        Dim data As DataSet  'Estoy creando una variable de tipo dataset

        Try
            Select Case e.CommandName 'Verificar cual es el comando que activa el RowCommand

                Case "EDITAR"
                    'Consulta
                    data = objDao.ConsultarMotivosdeIncumplimientoporEtapayEstudio(Request.Item("E"), CInt(Request.Item("idEstudio")), idMotivo)
                    ' Row 0 is the reason whose id was passed, so the form shows its stored id and
                    ' description.
                    Me.txtId.Text = data.Tables(0).Rows(0).Item("idMotivo")
                    Me.txtDescripcion.Text = data.Tables(0).Rows(0).Item("Descripcion")
                    Me.btnGuardar.Visible = True
                    Me.mvMotivosIncumplimiento.SetActiveView(Me.vwEdicion)
                    Return 'Para que no siga ejecutando las lineas de codigo
                Case "ELIMINAR"
                    objDao.QuitarMotivosdeincumplimientoporId(e.CommandArgument)
                    'Se llena de nuevo la tabla
                    LlenarDatosMotivos()
                    ' The redirect sends the same query values, including id and E, so the
                    ' reloaded page keeps its title and stage and rebuilds the grid on its
                    ' first-load path.
                    Response.Redirect("ListarMotivosInCumplimientoE8.aspx" & "?idEstudio=" & Request.Item("idEstudio") & _
                                "&idEmpresa=" & Request.Item("idEmpresa") & _
                                "&idUsuario=" & Request.Item("idUsuario") & _
                                "&id=" & Request.Item("id") & _
                                "&E=" & Request.Item("E"))
            End Select

        Catch ex As ExceptionLogicaNegocio
            ' Only business-logic exceptions are shown in ucErroresLN; any other exception
            ' propagates.
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The grid was bound to a DataTable that is not kept between requests, so the full list is
    ''' fetched again. PageIndex is set before DataBind, and permissions run last to hide delete
    ''' links on the newly created rows.
    ''' </summary>
    Protected Sub gvListaMotivosIncumplimiento_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles gvListaMotivosIncumplimiento.PageIndexChanging


        Dim data As DataSet 'Estoy creando una variable de tipo dataset
        Dim objDao As audDaoMotivosIncumplimientoSeguimiento = New audDaoMotivosIncumplimientoSeguimiento

        data = objDao.ConsultarMotivosdeIncumplimientoporEtapayEstudio(Request.Item("E"), CInt(Request.Item("idEstudio")), "")

        gvListaMotivosIncumplimiento.PageIndex = e.NewPageIndex
        gvListaMotivosIncumplimiento.DataSource = data.Tables(0)
        gvListaMotivosIncumplimiento.DataBind()
        validarPermisos()
    End Sub

    ''' <summary>
    ''' An empty txtId marks the form as a new reason, which btnGuardar_Click reads to choose an
    ''' insert.
    ''' </summary>
    Protected Sub btnAgregarMotivo_Click(sender As Object, e As EventArgs) Handles btnAgregarMotivo.Click
        Me.txtId.Text = ""
        Me.txtDescripcion.Text = ""
        Me.btnGuardar.Visible = True
        Me.mvMotivosIncumplimiento.SetActiveView(Me.vwEdicion)
    End Sub

    Protected Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        Dim objDao As audDaoMotivosIncumplimientoSeguimiento = New audDaoMotivosIncumplimientoSeguimiento

        Try
            ' A txtId of " " trims to "", so a new reason is inserted and the returned id is
            ' stored in txtId. A value of "7" updates reason 7 with the trimmed description.
            If Me.txtId.Text.Trim() = "" Then

                Me.txtId.Text = objDao.AgregarMotivosdeincumplimientoporEstudioyEtapa(CInt(Request.Item("idEstudio")), Request.Item("E"), Me.txtDescripcion.Text)
                LlenarDatosMotivos()
                Me.mvMotivosIncumplimiento.SetActiveView(Me.vwConsulta)
            Else
                objDao.ActualizarMotivosdeincumplimientoporEstudioyEtapa(CInt(Me.txtId.Text.Trim()), Me.txtDescripcion.Text.Trim())
                LlenarDatosMotivos()
                Me.mvMotivosIncumplimiento.SetActiveView(Me.vwConsulta)
            End If

            ' The success text is assigned, but the label stays hidden.
            Me.lblExito.Text = String.Format(Me.GetGlobalResourceObject("Idioma", "lblExito"))
            Me.lblExito.Visible = False
            Me.btnGuardar.Visible = False

        Catch ex As ExceptionLogicaNegocio
            Me.ucErroresLN.Visible = True
            Me.ucErroresLN.llenarErrores(ex)
            ' After a business error the form stays usable, so Guardar is shown again for a retry.
            Me.btnGuardar.Visible = True
        End Try

    End Sub

    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        ' The report page receives the same company, study, user, id and stage values as this
        ' page.
        Response.Redirect( _
                "~/Reportes/audEtapa8/ReporteListarMotivosIncumplimientoE8.aspx" & _
                "?IdEmpresa=" & Request.Item("idEmpresa") & _
                 "&idEstudio=" & Request.Item("idEstudio") & _
                  "&id=" & Request.Item("id") & _
                   "&idUsuario=" & Request.Item("idUsuario") & _
                   "&E=" & Request.Item("E") _
                 )
    End Sub
End Class
