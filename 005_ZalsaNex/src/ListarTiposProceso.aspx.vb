Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Com.Alvozo.LogicaNegocio.DsTipoMacroproceso
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa


Partial Public Class ListarTiposProceso
    Inherits BasePage

    ''' <summary>
    ''' On first load only, this copies the company id from the request into lblIdEmpresa so that
    ''' later postbacks, redirects and Permisos can read it without the query string. It then fills
    ''' the grid and the company name, and builds the header menu and breadcrumb. Postbacks skip all
    ''' of this.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim idEmpresa As Integer

            ' Request(...) searches the query string, form, cookies and server variables. Its key
            ' lookup is case-insensitive, so "IdEmpresa" and "idEmpresa" find the same value.
            If Not IsNothing(Request("IdEmpresa")) Then
                Me.lblIdEmpresa.Text = Request("idEmpresa")
                ' CType throws if the request value is not a whole number, which aborts the page
                ' load.
                idEmpresa = CType(Me.lblIdEmpresa.Text, Integer)
                Me.LlenarDatosTiposProceso(idEmpresa)
                Me.CargarNombreEmpresa(idEmpresa)


            End If

            ' Permisos reads lblIdEmpresa, so it must run after the label is set above.
            Permisos()

            ' Encabeza audap
            Dim encabezado As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' With idEmpresa=5 and idUsuario=3 this yields "?idEmpresa=5&idUsuario=3". The menu
            ' and the breadcrumb both get this same string.
            Dim parametros As String = ("?idEmpresa=" & _
                    (lblIdEmpresa.Text & ("&idUsuario=" & Request("idUsuario"))))
            encabezado.CargarMenu("0403", _
                    8, parametros, _
                    0, CType(Request("idEmpresa"), Integer))
            encabezado.RutaPagina("0403020101", parametros)
        End If
    End Sub

#Region "Metodos privados"
    ''' <summary>
    ''' Looks up the session user's profile for this company. For any profile in the list, adding is
    ''' disabled and the third grid column (index 2, zero-based) is hidden, which leaves a read-only
    ''' view.
    ''' </summary>
    Private Sub Permisos()
        Dim dUsuario As New DaoUsuario
        Dim ds As DataSet = dUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CType(Me.lblIdEmpresa.Text, Integer), 0)

        ' Only the first profile row is consulted. Its value is an Object, so the comparisons
        ' below mix enum members and literal ids through loose late-bound equality.
        Dim perfil = ds.Tables(0).Rows(0)("idPerfil")
        If perfil = Sesion.perfilEnum.Consultor OrElse _
           perfil = Sesion.perfilEnum.Lider_del_equipo OrElse _
              perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse _
              perfil = 6 OrElse _
              perfil = 17 Then
            Me.btnAgregarTipo.Enabled = False
            Me.gvListaTiposProceso.Columns(2).Visible = False

        End If
    End Sub
    ''' <summary>
    ''' An empty result hides the grid and shows the localized "lblNoExiste" text. Otherwise the
    ''' table is bound and the message label is hidden. The row command reuses the same label for
    ''' errors.
    ''' </summary>
    Private Sub LlenarDatosTiposProceso(ByVal idEmpresa As Integer)
        Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        Dim tiposProceso As TblTipoMacroprocesoDataTable
        tiposProceso = servicio.ObtenerTipoMacroproceso(idEmpresa)
        If tiposProceso.Rows.Count <= 0 Then
            Me.gvListaTiposProceso.Visible = False
            Me.lblTipoProceso.Text = String.Format(CType(GetGlobalResourceObject("Idioma", "lblNoExiste"), String))
            Me.lblTipoProceso.Visible = True
        Else
            Me.gvListaTiposProceso.DataSource = tiposProceso
            Me.gvListaTiposProceso.DataBind()
            Me.gvListaTiposProceso.Visible = True
            Me.lblTipoProceso.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Carga el nombre de la empresa
    ''' </summary>
    ''' <param name="IdEmpresa">int identificador de la empresa</param>
    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)
        Dim objDaoEmpresa As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim objEmpresa As DsEmpresa = objDaoEmpresa.CargarEmpresa(IdEmpresa)
        ' If the company is not found, the name label keeps its markup value.
        If objEmpresa.TblEmpresa.Rows.Count > 0 Then
            Me.lblNombreEmpresa.Text = objEmpresa.TblEmpresa(0).nombreEmpresa
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Both commands treat CommandArgument as the process type id, not a row index. Deleting
    ''' redirects back to this page so it reloads through the first-load path with fresh data. A
    ''' Redirect ends the response with a ThreadAbortException, which this Catch does not intercept
    ''' because it only catches ExceptionLogicaNegocio.
    ''' </summary>
    Protected Sub gvListaZonas_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) _
       Handles gvListaTiposProceso.RowCommand
        Try
            If e.CommandName = "EDITAR" Then
                Response.Redirect("EditarTipoMacro.aspx?IdTipoProceso=" & e.CommandArgument & _
                                  "&IdEmpresa=" & Me.lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
            ElseIf e.CommandName = "ELIMINAR" Then
                'Eliminar tipo de proceso
                Dim servicio As IConfiguracionEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
                servicio.EliminarTipoProceso(CInt(e.CommandArgument))
                Response.Redirect("ListarTiposProceso.aspx?IdEmpresa=" + Me.lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario"))
            End If

        Catch ex As ExceptionLogicaNegocio
            ' Business-rule failures from the service are shown in place of the grid message.
            Me.lblTipoProceso.Text = ex.Message
            Me.lblTipoProceso.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' The bound table is not kept between requests, so every page change fetches the full list
    ''' again. PageIndex must be set before DataBind, or the grid renders the old page.
    ''' </summary>
    Protected Sub gvListaTiposProceso_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaTiposProceso.PageIndexChanging
        Dim servicio As IConfiguracionEmpresa
        Dim tiposProceso As TblTipoMacroprocesoDataTable, idEmpresa As Integer

        idEmpresa = CType(Request("IdEmpresa"), Integer)
        servicio = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        tiposProceso = servicio.ObtenerTipoMacroproceso(idEmpresa)
        Me.gvListaTiposProceso.PageIndex = e.NewPageIndex

        Me.gvListaTiposProceso.DataSource = tiposProceso
        Me.gvListaTiposProceso.DataBind()
    End Sub

    Protected Sub btnAgregarTipoProceso_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarTipo.Click
        Dim idEmpresa As Integer = CType(Request("IdEmpresa"), Integer)
        ' Unlike the EDITAR redirect, no IdTipoProceso is passed; only the company and user ids
        ' are sent.
        Response.Redirect("EditarTipoMacro.aspx?IdEmpresa=" & idEmpresa & "&idUsuario=" + Request("idUsuario"))
    End Sub
End Class
