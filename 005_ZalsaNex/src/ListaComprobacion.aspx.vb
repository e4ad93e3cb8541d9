Imports Com.Alvozo.Comunes.Utilidades
Imports Com.Alvozo.Reportes
Imports Com.Alvozo.Comunes.Constantes

Partial Class ListaComprobacion
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Everything here, report parameters included, runs only on the first load. A postback
    ''' therefore does not reapply them, and btnReporte_Click forces a fresh load by redirecting.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim reporte As Com.Alvozo.Reportes.ListaComprobacion = rvListaComprobacion.Report
            If (Not IsNothing(Request("IdEmpresa"))) Then
                reporte.IdEmpresa = Request("IdEmpresa")
                reporte.IdEstudio = Request("IdEstudio")
                reporte.IdEtapa = Left(Request("id"), 6)
                reporte.PageSettings.Landscape = True
            End If
            Dim pagina As EncabezadoAudap = Master
            Dim parametros As String = "?idEmpresa=" & Request("idEmpresa") & "&idUsuario=" & Request("idUsuario") & "&idEstudio=" & Request("IdEstudio")
            ' CType throws if IdEstudio or IdEmpresa is present but not numeric.
            pagina.CargarMenu("0404", 6, parametros, CType(Request("IdEstudio"), Integer), CType(Request("IdEmpresa"), Integer))
            pagina.RutaPagina("0404060106", parametros)
            ' The site grid is filled last, after the menu is built.
            ConsultarSitiosSeleccionados()
        End If
    End Sub

    ''' <summary>
    ''' Binds the grid to the first table the DAO returns for the study and the six-character stage
    ''' prefix of "id".
    ''' </summary>
    Private Sub ConsultarSitiosSeleccionados()
        Dim daoSitio As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoSitioImprimirE6
        gvAreasYOficinasPruebas.DataSource = daoSitio.ConsultarSitioCheckList(Request("IdEstudio"), Left(Request("id"), 6)).Tables(0)
        gvAreasYOficinasPruebas.DataBind()
    End Sub

    ''' <summary>
    ''' Header and footer rows are skipped because they hold no "chkSitio" checkbox. A data row is
    ''' ticked when its "seleccionado" value is nonzero.
    ''' </summary>
    Protected Sub gvAreasYOficinasPruebas_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles gvAreasYOficinasPruebas.RowDataBound
        If e.Row.RowType = DataControlRowType.DataRow Then
            Dim chkNombreSitio As CheckBox
            chkNombreSitio = e.Row.FindControl("chkSitio")
            chkNombreSitio.Checked = e.Row.DataItem("seleccionado") <> 0
        End If
    End Sub

    ''' <summary>
    ''' Writes only the rows whose checkbox differs from the "seleccionado" value stored in
    ''' DataKeys. A row with 0 that is now ticked is added; a row with 1 that is now cleared is
    ''' removed. Unchanged rows cause no call.
    ''' </summary>
    Protected Sub btnReporte_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReporte.Click
        Dim daoSitio As New Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria.audDaoSitioImprimirE6
        ' One row object is reused for every grid row; only idSitio changes on each pass.
        Dim fila = New Com.Alvozo.LogicaNegocio.DsSitiosCheckList().TblSitiosCheckList.NewTblSitiosCheckListRow
        Dim chkNombreSitio As CheckBox

        For Each row As GridViewRow In Me.gvAreasYOficinasPruebas.Rows
            chkNombreSitio = row.FindControl("chkSitio")
            ' DataKeys must expose idSitio and seleccionado, which means the grid's DataKeyNames
            ' has to list both fields.
            fila.idSitio = gvAreasYOficinasPruebas.DataKeys(row.RowIndex)("idSitio")
            If chkNombreSitio.Checked And gvAreasYOficinasPruebas.DataKeys(row.RowIndex)("seleccionado") = 0 Then
                daoSitio.AgregaSitioSeleccionadoImprimir(fila)
            ElseIf Not chkNombreSitio.Checked And gvAreasYOficinasPruebas.DataKeys(row.RowIndex)("seleccionado") <> 0 Then
                daoSitio.EliminarSitioSeleccionadoImprimir(fila)
            End If
        Next
        ' Redirecting to the same URL issues a new GET. The first-load branch then runs again,
        ' rebinding the grid and report with the saved selection.
        Response.Redirect(Request.RawUrl)
    End Sub
End Class
