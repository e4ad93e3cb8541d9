Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria

Public Class InformeAuditoriaArea
    Inherits BasePage

    ''' <summary>
    ''' Runs only on the first request: the HTML-encoded query values are stored in labels that
    ''' later postback handlers read, so lblIdEstudio must be set before the name lookup and area
    ''' load below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            lblIdMenu.Text = Server.HtmlEncode(Request("id"))
            Page.Title = GetGlobalResourceObject("Menu", "m" & lblIdMenu.Text)
            lblInformeAreaySitio.Text = GetGlobalResourceObject("Menu", "m" & lblIdMenu.Text)
            lblIdEmpresa.Text = Server.HtmlEncode(Request("IdEmpresa"))
            lblIdEstudio.Text = Server.HtmlEncode(Request("idEstudio"))
            ObtenerNombresDeEstudioYEmpresa(lblIdEstudio.Text)
            CargarArea()
            Dim p As EncabezadoAudap = Master
            ' The same query string is handed to the master page's menu and breadcrumb; idUsuario
            ' is passed through unencoded.
            Dim strQuery As String = "?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario")
            p.CargarMenu("0404", 8, strQuery, lblIdEstudio.Text, lblIdEmpresa.Text)
            p.RutaPagina(Request("id"), strQuery)

        End If
    End Sub

#Region " Métodos "

    ''' <summary>
    ''' The label text is converted to Integer at the call; the names come from the first row of
    ''' TblEstudio, so at least one row is expected.
    ''' </summary>
    Private Sub ObtenerNombresDeEstudioYEmpresa(ByVal idEstudio As Integer)
        Dim objNegocio As SistemaGestionRiesgos.ISistemaGestionRiesgosEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
        Dim dsEstudio As DsEstudio

        dsEstudio = objNegocio.CargarEstudio(idEstudio)
        lblNombreEstudio.Text = dsEstudio.TblEstudio.Item(0).nombreEstudio
        lblNombreEmpresa.Text = dsEstudio.TblEstudio.Item(0).nombreEmpresa

    End Sub

    Private Sub CargarArea()
        Dim objDao As New audDaoCartaAuditoria
        ' Only the first six characters of the menu id are passed, e.g. id "0404021" becomes
        ' "040402".
        Dim ds As DataSet = objDao.ConsultarAreasParaInforme(lblIdEstudio.Text, Left(Request("id"), 6), "")
        ' With no rows the grid is hidden rather than showing an empty table.
        If ds.Tables(0).Rows.Count > 0 Then
            gvArea.DataSource = ds.Tables(0)
            gvArea.DataBind()
            gvArea.Visible = True
        Else
            gvArea.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Copies the header checkbox state onto every row's chkArea.
    ''' </summary>
    Protected Sub chkAreaTodos_CheckedChanged(sender As Object, e As EventArgs)
        For Each row As GridViewRow In gvArea.Rows
            CType(row.FindControl("chkArea"), CheckBox).Checked = CType(sender, CheckBox).Checked

        Next
    End Sub


    Protected Sub btnImprimirArea_Click(sender As Object, e As EventArgs) Handles btnImprimirArea.Click
        Dim listaSitios As String = ""
        ' Builds a comma-separated list of the checked rows' DataKeys, e.g. keys 3 and 7 give
        ' "3,7," before trimming.
        For Each row As GridViewRow In gvArea.Rows
            If CType(row.FindControl("chkArea"), CheckBox).Checked = True Then
                listaSitios = listaSitios & gvArea.DataKeys(row.RowIndex).Value & ","
            End If
        Next
        ' With nothing checked only the warning is shown and no redirect happens.
        DebeSeleccionar.Visible = If(listaSitios = "", True, False)
        If Not listaSitios = "" Then
            ' Drops the trailing comma before passing the list as Sitio.
            listaSitios = Left(listaSitios, Len(listaSitios) - 1)
            Response.Redirect("~/Reportes/audEtapa7/PortadaIADetalladoArea.aspx?idEmpresa=" & lblIdEmpresa.Text & "&idEstudio=" & lblIdEstudio.Text & "&idUsuario=" & Request("idUsuario") & "&id=" & Request("id") & "&Sitio=" & listaSitios)
        End If
    End Sub

#End Region
End Class
