#Region "Imports"


Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Com.Alvozo
Imports Com.Alvozo.LogicaNegocio

#End Region

Partial Public Class ListarReqArchivoPermanente
    Inherits BasePage
    ''' <summary>
    ''' Study lookup shared by every handler that needs the study's type in study mode; each use
    ''' fetches the study again from the idEstudio query value, so nothing is cached between
    ''' requests.
    ''' </summary>
    Dim objDaoEstudioEscenario As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudioEscenario
    Dim objDaoEstudio As New Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos.DaoEstudio
#Region "Manejadores de Eventos Página"

    ''' <summary>
    ''' Runs the setup only on the first request. On postbacks the handlers rely on the company id
    ''' kept in lblIdEmpresa, the dropdown selection and the grid rows, all of which are restored
    ''' from view state.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Not IsPostBack Then
            ' The company id must be set before CargarNombreEmpresa and Permisos run, because both
            ' parse this label with CInt. A missing or non-numeric idEmpresa makes the page fail
            ' here.
            lblIdEmpresa.Text = Request("idEmpresa")
            CargarNombreEmpresa(CInt(lblIdEmpresa.Text))
            ' This binds the dropdown and, when it has a selection, the grid. It runs in study
            ' mode too, where the grid is filled from the study's type rather than from the
            ' dropdown.
            LLenarComboTipoAuditoria()


            Dim EncabezadoAp As EncabezadoAudap
            ' Any non-null "modulo" value switches the page into study mode, whatever its content.
            ' The menu then gets the study id, and the type dropdown and report button are hidden
            ' because the study fixes the audit type.
            If Not IsNothing(Request("modulo")) Then
                EncabezadoAp = CType(Master, EncabezadoAudap)
                ' Request lookups are case-insensitive, so "IdEmpresa" and "idEmpresa" read the
                ' same query value.
                Dim parametrosUrl As String = "?idEmpresa=" + Request("IdEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario")
                EncabezadoAp.CargarMenu("0404", 8, parametrosUrl, CInt(Request("idEstudio")), CInt(Request("IdEmpresa")))

                EncabezadoAp.RutaPagina("0404020101", parametrosUrl)
                lblTitTipoAud.Visible = False
                lblDospuntos.Visible = False
                drpTipoAuditoria.Visible = False
                btnReporte.Visible = False
            Else
                EncabezadoAp = CType(Master, EncabezadoAudap)
                ' Outside study mode, the menu links carry no idEstudio and the study id passed to
                ' CargarMenu is 0.
                Dim parametrosUrl As String = "?idEmpresa=" + lblIdEmpresa.Text + "&idUsuario=" + Request("idUsuario")
                EncabezadoAp.CargarMenu("0403", 8, parametrosUrl, 0, CInt(Request("IdEmpresa")))
                EncabezadoAp.RutaPagina("0403030206", parametrosUrl)
            End If

            ' Applied again after the menu setup because LLenarComboTipoAuditoria re-enables the
            ' add button after its own call to Permisos. This also covers the case where no type
            ' exists and the grid was never bound.
            Permisos()


        End If

    End Sub

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' The list is bound once. After DataBind the dropdown reports its first item as selected, so
    ''' the grid loads for the first audit type and Add is enabled. An empty list leaves
    ''' SelectedValue as "", so the grid stays unbound and Add is disabled.
    ''' </summary>
    Public Sub LLenarComboTipoAuditoria()
        Dim daoTipoAuditoria As New Com.Alvozo.AccesoDatosImpl.audConfiguracionAuditoria.audDaoTipoAuditoria
        Dim dsTipoAuditoria As DataSet = daoTipoAuditoria.ConsultarTipoAuditoriaPorid(0)

        drpTipoAuditoria.DataSource = dsTipoAuditoria.Tables(0)
        drpTipoAuditoria.DataTextField = "nombreAuditoria"
        drpTipoAuditoria.DataValueField = "idTipoAuditoria"
        drpTipoAuditoria.DataBind()

        ' The guard is needed because CInt("") would throw when there are no audit types.
        If drpTipoAuditoria.SelectedValue <> "" Then
            LlenarRequerimientosArchivoPermanente(CInt(drpTipoAuditoria.SelectedValue))
        End If


        ' This runs after LlenarRequerimientosArchivoPermanente, so it can override a disable made
        ' by Permisos; Page_Load calls Permisos afterwards for that reason.
        If drpTipoAuditoria.SelectedValue = "" Then
            btnAgregar.Enabled = False
        Else
            btnAgregar.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Reads the current user's profile for this company, using the first returned row only. In
    ''' study mode, Gestor_de_empresa and 17 lose Add and the delete links, while Consultor loses
    ''' only the delete links. Outside study mode, all three lose both. Other profiles are left
    ''' untouched, and nothing is ever re-enabled here. Only the grid's current rows are changed, so
    ''' this must be called again after every DataBind.
    ''' </summary>
    Private Sub Permisos()
        Dim objDaoUsuario As New Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa.DaoUsuario
        ' Requires the session entry under WebCambios.DATOS_SESION to hold a Sesion object.
        Dim dsDatos As DataSet = objDaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)
        Dim dtrow As GridViewRow
        Dim dtrow1 As GridViewRow
        Dim dtrow2 As GridViewRow
        If Not IsNothing(Request("modulo")) Then
            Select Case dsDatos.Tables(0).Rows(0).Item("idPerfil")
                Case Sesion.perfilEnum.Gestor_de_empresa, 17
                    btnAgregar.Enabled = False
                    ' GridView.Rows holds only data rows; every one must contain a LinkButton
                    ' named lnkEliminar, otherwise setting Visible fails.
                    For Each dtrow In gvRequerimientosArchivoPermanente.Rows
                        CType(dtrow.FindControl("lnkEliminar"), LinkButton).Visible = False
                    Next

            End Select

            Select Case dsDatos.Tables(0).Rows(0).Item("idPerfil")
                Case Sesion.perfilEnum.Consultor
                    For Each dtrow1 In gvRequerimientosArchivoPermanente.Rows
                        CType(dtrow1.FindControl("lnkEliminar"), LinkButton).Visible = False
                    Next
            End Select


        ElseIf IsNothing(Request("modulo")) Then
            Select Case dsDatos.Tables(0).Rows(0).Item("idPerfil")
                Case Sesion.perfilEnum.Gestor_de_empresa, 17, Sesion.perfilEnum.Consultor
                    btnAgregar.Enabled = False
                    For Each dtrow2 In gvRequerimientosArchivoPermanente.Rows
                        CType(dtrow2.FindControl("lnkEliminar"), LinkButton).Visible = False
                    Next
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Resolves the company service through the service locator and shows the name from the first
    ''' company row, so the id must match at least one company.
    ''' </summary>
    Private Sub CargarNombreEmpresa(ByVal idEmpresa As Integer)
        Dim servicioEmpresa As Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa = CType(LocalizadorServicios.ObtenerServicio(LocalizadorServicios.audConfiguracionEmpresa), Com.Alvozo.LogicaNegocio.audConfiguracionEmpresa.IaudConfiguracionEmpresa)
        Dim dsDatosEmpresa As DsEmpresa = servicioEmpresa.CargarEmpresa(idEmpresa)
        lblNombreEmpresa.Text = dsDatosEmpresa.TblEmpresa(0).nombreEmpresa
    End Sub

    ''' <summary>
    ''' In study mode the requirement list comes from the study's idTipoEstudio, looked up from
    ''' idEstudio. Otherwise it comes from the dropdown's current value. Binding recreates the rows,
    ''' which is why Permisos is re-run at the end.
    ''' </summary>
    Private Sub LlenarRequerimientosArchivoPermanente(ByVal tipoEstudioId As Integer)
        Dim daoAP As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dtarchivoPermanente As DataTable
        If Not IsNothing(Request("modulo")) Then
            Dim baseDatos As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
            Dim dsDatosEstudio As LogicaNegocio.DsEstudio = objDaoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), baseDatos)
            dtarchivoPermanente = daoAP.ConsultarRequerimientosporTipoAuditoria(dsDatosEstudio.TblEstudio(0).idTipoEstudio).Tables(0)
        Else
            dtarchivoPermanente = daoAP.ConsultarRequerimientosporTipoAuditoria(CInt(drpTipoAuditoria.SelectedValue)).Tables(0)
        End If
        gvRequerimientosArchivoPermanente.DataSource = dtarchivoPermanente
        gvRequerimientosArchivoPermanente.DataBind()
        Permisos()
    End Sub


#End Region

#Region "Manejadores de Eventos"

    ''' <summary>
    ''' The DataSource is not kept between postbacks, so the same query as
    ''' LlenarRequerimientosArchivoPermanente is repeated before the new page is shown.
    ''' </summary>
    Protected Sub gvRequerimientosArchivoPermanente_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvRequerimientosArchivoPermanente.PageIndexChanging
        Dim DaoAP As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
        Dim dtEstudios As DataTable
        If Not IsNothing(Request("modulo")) Then
            Dim baseDatos As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
            Dim dsDatosEstudio As LogicaNegocio.DsEstudio = objDaoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), baseDatos)
            dtEstudios = DaoAP.ConsultarRequerimientosporTipoAuditoria(dsDatosEstudio.TblEstudio(0).idTipoEstudio).Tables(0)
        Else
            dtEstudios = DaoAP.ConsultarRequerimientosporTipoAuditoria(CInt(drpTipoAuditoria.SelectedValue)).Tables(0)
        End If
        ' PageIndex has to change before DataBind; binding first would render the previous page.
        gvRequerimientosArchivoPermanente.PageIndex = e.NewPageIndex
        gvRequerimientosArchivoPermanente.DataSource = dtEstudios
        gvRequerimientosArchivoPermanente.DataBind()
        ' The new page's rows are fresh controls, so the delete links must be hidden again.
        Permisos()
    End Sub


    Protected Sub gvRequerimientosArchivoPermanente_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvRequerimientosArchivoPermanente.RowCommand
        ' Only ExceptionLogicaNegocio is caught and shown in the label. The exception
        ' Response.Redirect raises to end the response passes through, so the redirects still
        ' work.
        Try
            ' CommandArgument carries the requirement id. VER opens the edit page; study mode adds
            ' modulo=AR and takes the type id from the study, while otherwise the type id is the
            ' dropdown value.
            If e.CommandName = "VER" Then
                If Not IsNothing(Request("modulo")) Then
                    Dim baseDatos As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
                    Dim dsDatosEstudio As LogicaNegocio.DsEstudio = objDaoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), baseDatos)
                    Response.Redirect("EditarRequArchivoPermanente.aspx?IdEmpresa=" & Request("idEmpresa") & "&idRequerimiento=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&modulo=AR" & "&idTipoEstudio=" & dsDatosEstudio.TblEstudio(0).idTipoEstudio & "&id=" & Request("id"))
                Else
                    Response.Redirect("EditarRequArchivoPermanente.aspx?IdEmpresa=" & Request("idEmpresa") & "&idRequerimiento=" & e.CommandArgument & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio") & "&idTipoEstudio=" & drpTipoAuditoria.SelectedValue & "&id=" & Request("id"))
                End If
            ElseIf e.CommandName = "ELIMINAR" Then
                Dim daoAp As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoArchivoPermanente
                ' Deletion is refused when any study still uses the requirement. For studies 4 and
                ' 9 the label reads the resource text followed by " 4,  9, ", and nothing is
                ' deleted.
                Dim dtrequerimientoEnEstudio As DataSet = daoAp.ConsultarSiElRequerimientoEstaSeleccionadoEnEstudio(CInt(e.CommandArgument))

                If dtrequerimientoEnEstudio.Tables(0).Rows.Count > 0 Then
                    lblNoEliminaRequerimiento.Text = String.Format(CStr(GetGlobalResourceObject("idioma", "NoeliminaRequerimiento")))
                    For Each dtReq As DataRow In dtrequerimientoEnEstudio.Tables(0).Rows
                        lblNoEliminaRequerimiento.Text += " " + String.Format(CStr(dtReq.Item("idEstudio"))) + ", "
                    Next
                    lblNoEliminaRequerimiento.Visible = True
                Else
                    ' After deleting, the page redirects to itself instead of rebinding, so the
                    ' first-request path of Page_Load rebuilds the grid and permissions. The query
                    ' keeps the study context, and adds modulo=AR only in study mode.
                    daoAp.EliminarReqArchivoPermanente(CStr(e.CommandArgument))
                    If Not IsNothing(Request("modulo")) Then
                        Response.Redirect("ListarReqArchivoPermanente.aspx?IdEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&modulo=AR&id=" + Request("id"))
                    Else
                        Response.Redirect("ListarReqArchivoPermanente.aspx?IdEmpresa=" + Request("idEmpresa") + "&idEstudio=" + Request("idEstudio") + "&idUsuario=" + Request("idUsuario") + "&id=" + Request("id"))
                    End If
                End If
            End If

        Catch ex As ExceptionLogicaNegocio
            lblNoEliminaRequerimiento.Text = ex.Message
            lblNoEliminaRequerimiento.Visible = True
        End Try
    End Sub


    ''' <summary>
    ''' Both branches send the audit type id to the report. Study mode reads it from the study
    ''' record and also passes modulo=AR and idEstudio; otherwise the dropdown value is used.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReporte.Click
        If Not IsNothing(Request("modulo")) Then
            Dim baseDatos As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
            Dim dsDatosEstudio As LogicaNegocio.DsEstudio = objDaoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), baseDatos)
            Response.Redirect("~/Reportes/audEtapa2/ReqArchivoPermanente.aspx?IdEmpresa=" + Request("idEmpresa") + "&id=" + Request("id") + "&idUsuario=" + Request("idUsuario") + "&modulo=AR" + "&idEstudio=" + Request("idEstudio") + "&idTipoEstudio=" + CStr(dsDatosEstudio.TblEstudio(0).idTipoEstudio))

        Else
            Response.Redirect("~/Reportes/audEtapa2/ReqArchivoPermanente.aspx?IdEmpresa=" + Request("idEmpresa") + "&id=" + Request("id") + "&idUsuario=" + Request("idUsuario") + "&idTipoEstudio=" + drpTipoAuditoria.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same split as the report. Outside study mode the edit page receives no
    ''' idEstudio, only the dropdown's type id.
    ''' </summary>
    Protected Sub btnAgregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        If Not IsNothing(Request("modulo")) Then
            Dim baseDatos As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
            Dim dsDatosEstudio As LogicaNegocio.DsEstudio = objDaoEstudio.ConsultarDatosPoridEstudio(CInt(Request("idEstudio")), baseDatos)
            Response.Redirect("EditarRequArchivoPermanente.aspx?IdEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&modulo=AR" + "&idTipoEstudio=" + CStr(dsDatosEstudio.TblEstudio(0).idTipoEstudio) + "&idEstudio=" + Request("idEstudio") + "&id=" + Request("id"))
        Else
            Response.Redirect("EditarRequArchivoPermanente.aspx?IdEmpresa=" + Request("idEmpresa") + "&idUsuario=" + Request("idUsuario") + "&idTipoEstudio=" + drpTipoAuditoria.SelectedValue + "&id=" + Request("id"))
        End If
    End Sub

#End Region


    Private Sub drpTipoAuditoria_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles drpTipoAuditoria.SelectedIndexChanged
        ' The grid is reloaded for the newly chosen type; an empty value is skipped because
        ' CInt("") would throw.
        If drpTipoAuditoria.SelectedValue <> "" Then
            LlenarRequerimientosArchivoPermanente(CInt(drpTipoAuditoria.SelectedValue))
        End If
    End Sub

End Class
