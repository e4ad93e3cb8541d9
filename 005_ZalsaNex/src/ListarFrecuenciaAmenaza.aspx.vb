Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.AccesoDatosImpl.ConfiguracionEmpresa
Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class ListarFrecuenciaAmenaza
    Inherits BasePage
    ''' <summary>
    ''' Restored from lblIdMetodo on each request, since the label's text survives postbacks and the
    ''' field does not.
    ''' </summary>
    Private idMetodo As Integer
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            If Not IsNothing(Request("IdEmpresa")) Then
                ' The company lookup fills the company name and returns the company's evaluation
                ' method id, which is kept in lblIdMetodo and then used to show the method name.
                lblIdEmpresa.Text = Request("IdEmpresa")
                lblIdMetodo.Text = CStr(CargarNombreEmpresa(CInt(Request("IdEmpresa"))))
                idMetodo = CInt(lblIdMetodo.Text)
                CargarNombreMetodo(idMetodo)
            End If
            ' Sits outside the IdEmpresa check, so the page needs IdEmpresa in the request;
            ' otherwise lblIdEmpresa is still empty and CInt throws.
            LlenarDatosFrecuencia(CInt(lblIdEmpresa.Text))

            Dim master As EncabezadoAudap = CType(Me.Master, EncabezadoAudap)
            ' The same query string, with the company and user ids, is handed to both the menu and
            ' the page path on the master page.
            Dim prms As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario")

            master.CargarMenu("0403", 8, prms, CInt(Request("idEstudio")), CInt(Request("idEmpresa")))
            master.RutaPagina("0403020210", prms)
            Permisos()
        End If
        If lblIdMetodo.Text <> "" Then
            idMetodo = CInt(lblIdMetodo.Text)
        End If
    End Sub

    Private Sub Permisos()
        Dim DaoUsuario As New DaoUsuario
        Dim ds As DataSet
        ' The profile is looked up for the session user and this page's company; only the first
        ' row's idPerfil is used, so at least one row must come back.
        ds = DaoUsuario.PerfilUsuario(CType(Session(WebCambios.DATOS_SESION), Sesion).IdUsuario, CInt(lblIdEmpresa.Text), 0)

        Dim perfil As Object = ds.Tables(0).Rows(0)("idPerfil")
        Dim administrador As Boolean

        ' True when the profile matches one of the three named enum members or either of the two
        ' numeric profile ids listed.
        administrador = If((perfil = Sesion.perfilEnum.Consultor OrElse perfil = Sesion.perfilEnum.Lider_del_equipo OrElse perfil = Sesion.perfilEnum.Gestor_de_empresa OrElse perfil = 6 OrElse perfil = 17), True, False)
    End Sub

    ''' <summary>
    ''' Fills lblNombreE and returns the company's idMetodo, both from the first TblEmpresa row,
    ''' which must exist.
    ''' </summary>
    Private Function CargarNombreEmpresa(ByVal IdEmpresa As Integer) As Integer
        Dim configuracionEmpresaBO As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
                     LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dataempresa As Com.Alvozo.LogicaNegocio.DsEmpresa
        dataempresa = configuracionEmpresaBO.CargarEmpresa(IdEmpresa)
        lblNombreE.Text = dataempresa.TblEmpresa(0).nombreEmpresa
        Return dataempresa.TblEmpresa(0).idMetodo
    End Function

    Private Sub CargarNombreMetodo(ByVal IdMetodo As Integer)
        Dim configuracionEmpresaBO As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa = _
                    LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)
        Dim dataMetodo As Com.Alvozo.LogicaNegocio.DsMetodoEvaluacion
        dataMetodo = configuracionEmpresaBO.CargarMetodo(IdMetodo)
        ' Reads only the first row, so CargarMetodo must return a row for IdMetodo.
        lblEstandarEval.Text = dataMetodo.TblMetodoEvaluacion(0).nombreMetodo
    End Sub

    Private Sub LlenarDatosFrecuencia(ByVal idEmpresa As Integer)
        Dim configuracionSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = _
                LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dataList As DataSet
        dataList = configuracionSGR.ConsultarFrecuenciaAmenaza(idEmpresa)
        ' An empty result hides the grid and shows the page's local resource text
        ' lblNoExisteFrecuencias; the grid is bound only when rows exist.
        If dataList.Tables(0).Rows.Count <= 0 Then
            gvListaFrecuenciaAmenaza.Visible = False
            lblFrecuenciaAmenaza.Text = String.Format(CStr(Me.GetLocalResourceObject("lblNoExisteFrecuencias")))
            lblFrecuenciaAmenaza.Visible = True
        Else
            gvListaFrecuenciaAmenaza.DataSource = dataList
            gvListaFrecuenciaAmenaza.DataBind()
            gvListaFrecuenciaAmenaza.Visible = True
            lblFrecuenciaAmenaza.Visible = False
        End If

    End Sub

    Protected Sub gvListaFrecuenciaAmenaza_RowCommand(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCommandEventArgs) Handles gvListaFrecuenciaAmenaza.RowCommand
        ' Read from the request rather than the label; a postback goes to the same URL, so the
        ' query string's IdEmpresa is still present.
        Dim idEmpresa As Integer = CInt(Request("IdEmpresa"))
        ' Only EDITAR is handled, and any other command does nothing; the user id from the query
        ' string is passed on to the edit page.
        If (e.CommandName = "EDITAR") Then
            Dim idFrecuencia As Integer = CInt(e.CommandArgument)
            Response.Redirect("EditarFrecuenciaAmenaza.aspx?IdFrecuencia=" & idFrecuencia & "&IdEmpresa=" & idEmpresa & "&idUsuario=" & Request("idUsuario"))
        End If
    End Sub

    Protected Sub gvListaFrecuenciaAmenaza_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaFrecuenciaAmenaza.PageIndexChanging
        Dim configuracionSGR As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionElementoSGR = _
                 LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionElementoSGR)
        Dim dataList As DataSet
        ' The data is not kept between requests, so it is fetched again for the company in
        ' lblIdEmpresa before the new page index is bound, and Permisos then runs again as on
        ' first load.
        dataList = configuracionSGR.ConsultarFrecuenciaAmenaza(CInt(lblIdEmpresa.Text))
        gvListaFrecuenciaAmenaza.PageIndex = e.NewPageIndex
        gvListaFrecuenciaAmenaza.DataSource = dataList
        gvListaFrecuenciaAmenaza.DataBind()
        Permisos()
    End Sub

    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        ' The report page sits one folder up, under Reportes/ConfiguracionEmpresa, and gets the
        ' same company and user ids.
        Response.Redirect("../Reportes/ConfiguracionEmpresa/ReporteFrecuenciaAmenaza.aspx?IdEmpresa=" & lblIdEmpresa.Text & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
