Imports Com.Alvozo.Comunes
Imports Com.Alvozo.LogicaNegocio
Public Class CostoPersonal
    Inherits System.Web.UI.Page
    Dim idEmpresa As Integer
    ''' <summary>
    ''' Runs on every request. The menu and breadcrumb get a query string rebuilt from the incoming
    ''' idEmpresa, idUsuario and idEstudio values, so links keep the same context.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim paginaEncabezado As EncabezadoAudap = CType(Master, EncabezadoAudap)
        Dim strUrl As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("idEstudio")
        paginaEncabezado.CargarMenu("0404", 8, strUrl, Request("idEstudio"), Request("idEmpresa"))
        paginaEncabezado.RutaPagina(Request("id"), strUrl)
        ' The error control is hidden again on each load, so it shows only if later code in the
        ' same request turns it on.
        ucErroresLN.Visible = False
        ' Data is queried only on the first GET. Postbacks rely on the grid's own state, or on the
        ' paging handler to rebind.
        If Not IsPostBack Then
            If (Not IsNothing(Request("IdEmpresa"))) Then


                ' The query string value is converted implicitly to Integer, so a non-numeric
                ' idEmpresa throws here.
                idEmpresa = Request("IdEmpresa")
                CargarNombreEmpresa(Request("IdEmpresa"))
                LlenarDatosCostoPersonal(Request("IdEmpresa"), Request("idEstudio"))


            End If


        End If
    End Sub

    Private Sub LlenarDatosCostoPersonal(ByVal idEmpresa As Integer, ByVal idEstudio As Integer)
        Dim daoConsultaCostosdePersonal As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCostosdePersonal

        Dim dtConsultaCostosdePersonal As DataTable

        dtConsultaCostosdePersonal = daoConsultaCostosdePersonal.ConsultarCostosdePersonal(idEmpresa, idEstudio).Tables(0)

        ' With no rows, the grid is hidden and the "lblNoExiste" text from the "Idioma" global
        ' resource is shown instead.
        If dtConsultaCostosdePersonal.Rows.Count <= 0 Then
            gvListaCostoPersonal.Visible = False

            lblNoEtapas.Text = String.Format(GetGlobalResourceObject("Idioma", "lblNoExiste"))

            lblNoEtapas.Visible = True
        Else
            gvListaCostoPersonal.DataSource = dtConsultaCostosdePersonal
            gvListaCostoPersonal.DataBind()
            gvListaCostoPersonal.Visible = True

            lblNoEtapas.Visible = False
        End If

    End Sub

    Private Sub CargarNombreEmpresa(ByVal IdEmpresa As Integer)

        Dim nombreEmpresa As Com.Alvozo.LogicaNegocio.Configuracion.IConfiguracionEmpresa

        Dim tblEmpresa As Com.Alvozo.LogicaNegocio.DsEmpresa

        nombreEmpresa = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.ConfiguracionEmpresa)

        tblEmpresa = nombreEmpresa.CargarEmpresa(IdEmpresa)

        ' Reads the name from the first row only; an empty table makes this index fail.
        lblNombreEmpresa.Text = tblEmpresa.TblEmpresa(0).nombreEmpresa

    End Sub

    ''' <summary>
    ''' The grid keeps no data source across postbacks, so the costs are queried again. The new page
    ''' index is set before DataBind, so the requested page is rendered.
    ''' </summary>
    Protected Sub gvListaCostoPersonal_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles gvListaCostoPersonal.PageIndexChanging
        Dim IdEmpresa As Integer
        Dim tblEmpresa As DataTable

        IdEmpresa = Request("IdEmpresa")

        Dim daoConsulta As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoCostosdePersonal

        tblEmpresa = daoConsulta.ConsultarCostosdePersonal(Request("idEmpresa"), Request("idEstudio")).Tables(0)

        gvListaCostoPersonal.PageIndex = e.NewPageIndex
        gvListaCostoPersonal.DataSource = tblEmpresa
        gvListaCostoPersonal.DataBind()

    End Sub


    Protected Sub btnReporte_Click(sender As Object, e As EventArgs) Handles btnReporte.Click
        Dim idEmpresa As Integer
        idEmpresa = Request("IdEmpresa")
        ' Passes the current company, study, page id and user to the report page, so it shows the
        ' same data.
        Response.Redirect("~/Reportes/audEtapa1/CostosPersonal.aspx" & "?idEmpresa=" & Request("IdEmpresa") & "&idEstudio=" & Request("idEstudio") & "&id=" & Request("id") & "&idUsuario=" & Request("idUsuario"))
    End Sub
End Class
